/*
 * Name-keyed property access; GetProperty returns a VARIANT as object, SetProperty a bool.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("AFA5F4BD-6153-5059-8A92-F8A03CB2A23B")]
    public interface _IProperties
    {
        object GetProperty(string Name);
        bool SetProperty(string Name, object Value);
    }
}
