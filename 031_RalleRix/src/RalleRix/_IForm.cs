/*
 * COM contract for a form whose QueryUnload takes Cancel by reference, so the callee can change it
 * and the caller reads it back.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("79E8BB70-AF63-4762-BE83-EA98F6FA6503"), TypeLibType((short) 0x10d0)]
    public interface _IForm
    {
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        void QueryUnload([In, Out] ref short Cancel);
    }
}
