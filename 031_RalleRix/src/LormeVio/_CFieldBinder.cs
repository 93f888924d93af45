/*
 * Declares a COM dual interface for an object that takes text box controls and reads, clears or
 * sets their text. No member has a managed body, so the runtime forwards each call to the COM
 * object by DispId or by vtable slot.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
   [Guid("E309FCE4-2E57-484E-9047-A3EEA10A75BA")]
   [TypeLibType(4304)]
   [ComImport]
   public interface _CFieldBinder
   {
      /// <summary>
      /// The text box goes by reference as IDispatch, so the callee can replace the caller's
      /// variable.
      /// </summary>
      [DispId(1610809344)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void AddTextbox([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object TextBox);
      
      [DispId(1610809345)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void Unhook();
      
      [DispId(1610809346)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      bool AreFieldsCompleted();
      
      [DispId(1610809347)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void ClearText();
      
      /// <summary>
      /// Separator is optional; leaving it out sends an empty string.
      /// </summary>
      [DispId(1610809348)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.BStr)]
      string JoinText([MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string Separator);
      
      [DispId(1610809349)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void SetText([MarshalAs(UnmanagedType.BStr), In] string Text);
   }
}
