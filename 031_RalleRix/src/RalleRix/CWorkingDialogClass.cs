/*
 * Calls a COM object from .NET: Display passes it a text string as a BSTR, and Hide takes no
 * arguments. Both calls go straight to the object by dispatch ID, with no C# logic in between.
 */
namespace RalleRix {
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


	[Guid("B9DCC4D3-4D37-43E3-BB91-34E9637DDC81")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class CWorkingDialogClass : _CWorkingDialog, CWorkingDialog {
		
		// Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030002)]
		public virtual extern void Display([MarshalAs(UnmanagedType.BStr), In] string Text);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030003)]
		public virtual extern void Hide();
	}
}
