/*
 * Declares a COM dispatch interface for permission checks on a section, form or feature, for
 * display and contact strings, and for validation. Sections cross as EvmeVio.ISection interface
 * pointers, and strings cross as BSTRs. The methods have no managed bodies, so every answer comes
 * from the implementing COM object, and callers can only act on the bool or string it returns.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The interface _CACopyHelper.
	///</summary>
  [ComImport()]
  [TypeLibType(4304)]
  [Guid("9773B3D9-051A-4E89-B44F-1549826C4971")]
  public interface _CACopyHelper
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    bool IsFeatureLicensed([In, MarshalAs(UnmanagedType.BStr)] string ACFeatureParamName);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809349)]
    bool IsPostOriginalTimeStampRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809350)]
    bool CanShowForm([In, MarshalAs(UnmanagedType.BStr)] string FormID);

    /// <summary>
    /// The add, update and delete checks each take both the section and a PhoenixFormType, so the
    /// same section can get different answers for different form types. CanUpdateOriginalRecord
    /// takes only the section.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809351)]
    bool CanAddRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] SyraLia.PhoenixFormType FormType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809352)]
    bool CanUpdateRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] SyraLia.PhoenixFormType FormType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809353)]
    bool CanUpdateOriginalRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809354)]
    bool CanDeleteRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] SyraLia.PhoenixFormType FormType);

    /// <summary>
    /// Takes no input, so its answer rests only on state held by the COM object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809355)]
    bool AskActivateUnmanagedChange();

    /// <summary>
    /// The returned BSTR is copied by the marshaler into a managed string and then freed.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809356)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetSectionDisplayIDName([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809357)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetACRefIDValue([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
    
    /// <summary>
    /// IsImport is the only input, and the method returns nothing, so its effect is seen only on
    /// the COM side.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809359)]
    void ShowReport([In] bool IsImport);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809360)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetAccountantEmail();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809361)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetAccountantName();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809362)]
    bool CheckSendEmailToAccountant();

    /// <summary>
    /// Cancel and DataValidationError are passed in and back out. The COM side can set Cancel and
    /// replace the error object, so the caller must read both after the call instead of relying on
    /// the values it passed.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809363)]
    void HandleValidate([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] bool Final, [In, Out] ref bool Cancel, [In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
  }
}
