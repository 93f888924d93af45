using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;
using VBA;

namespace LormeVio {
    /// <summary>
    /// Runtime-callable wrapper for the COM class with this CLSID. Constructing it creates the COM
    /// object, and every member below runs in that component, not in managed code. ClassInterface
    /// None means no managed class interface is generated, so callers reach members only through
    /// _CUtils and CUtils. FAppObject and FPreDeclId let COM clients call members without creating
    /// an instance themselves.
    /// </summary>
    [ComImport]
    [Guid("BABFC47E-B2A5-4BD5-A552-1B56FFEB05B7")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FAppObject | TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId)]
    public class CUtilsClass : _CUtils, CUtils {
        /// <summary>
        /// Checks if a member is defined in an object.
        /// </summary>
        /// <param name="Object">Specifies the object that we have to inspect</param>
        /// <param name="Member">Member to check for existence in the object</param>
        /// <returns>Returns true if the member exists; false otherwise</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        public extern virtual bool MemberExists([In, MarshalAs(UnmanagedType.IDispatch), Out] ref object Object, [In, MarshalAs(UnmanagedType.BStr)] string Member);
        /// <summary>
        /// The BStr return is freed by the interop marshaler after it is copied into a managed
        /// string. The C# defaults "|" and false are applied at compile time only when a C# caller
        /// omits the argument. Late-bound COM callers get whatever the type library declares.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Merges two lists based on the specified delimiter giving the option to remove duplicate items
        /// </summary>
        /// <param name="List1">The first list</param>
        /// <param name="List2">The second list</param>
        /// <param name="Delimiter">Specifies the delimiter used to separate elements from each list</param>
        /// <param name="RemoveDuplicates">True if duplicates should be removed from the result list</param>
        /// <returns>Returns a new list with the merge of list1 and list2</returns>
        public extern virtual string MergeLists([In, MarshalAs(UnmanagedType.BStr)] string List1, [In, MarshalAs(UnmanagedType.BStr)] string List2, [In, MarshalAs(UnmanagedType.BStr)] string Delimiter = "|", [In] bool RemoveDuplicates = false);
        /// <summary>
        /// TrimSymbols is Optional with no DefaultParameterValue. A C# caller that omits it
        /// therefore passes default(bool), which is false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Creates a GUID to be used as unique identifier
        /// </summary>
        /// <param name="TrimSymbols">Specifies if the GUID should have any symbols removed from the resulting string.</param>
        public extern virtual string CreateGUID([In, Optional] bool TrimSymbols);
        /// <summary>
        /// FileName is in/out: the value passed in seeds the dialog, and the selection comes back
        /// through the same reference. Files is only meaningful with AllowMultiSelect. It is passed
        /// as an in/out Collection interface, so the caller must hold a reference to read what the
        /// component puts there.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        /// <summary>
        /// Open the system open dialog and returns the file path of the selected file.
        /// </summary>
        /// <param name="OwnerHwnd">Specifies the hwnd of the form that owns the dialog</param>
        /// <param name="FileName">File</param>
        /// <param name="InitDir">Initial dir</param>
        /// <param name="DefaultExt">Default file extension that will be appended if not specified by the user</param>
        /// <param name="Filter">The filter for file</param>
        /// <param name="Title">The dialog title</param>
        /// <param name="SaveDialog">True if you want a Save dialog</param>
        /// <param name="AllowMultiSelect">Specifies whether the user can select multiple files at the same time using the Ctrl and Shift keys</param>
        /// <param name="Files">Returns a collection of Strings, that holds the path of specifies files</param>
        public extern virtual bool ShowOpen([In] int OwnerHwnd, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileName, [In, MarshalAs(UnmanagedType.BStr)] string InitDir, [In, MarshalAs(UnmanagedType.BStr)] string DefaultExt, [In, MarshalAs(UnmanagedType.BStr)] string Filter, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In, Optional, DefaultParameterValue(false)] bool SaveDialog, [In, Optional, DefaultParameterValue(false)] bool AllowMultiSelect, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref Collection Files);
        /// <summary>
        /// This takes the same parameters in the same order as ShowOpen, with CreateFolder appended
        /// last so its default of true can apply when it is omitted. Keep the order unchanged, or
        /// positional callers of either method will shift arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        /// <summary>
        /// Same as ShowOpen but gives the option to create a folder or not if not exist
        /// </summary>
        /// <param name="OwnerHwnd">Specifies the hwnd of the form that owns the dialog</param>
        /// <param name="FileName">File</param>
        /// <param name="InitDir">Initial dir</param>
        /// <param name="DefaultExt">Default file extension</param>
        /// <param name="Filter">The filter for file</param>
        /// <param name="Title">The dialog title</param>
        /// <param name="SaveDialog">True if you want a Save dialog</param>
        /// <param name="AllowMultiSelect">Specifies whether the user can select multiple files at the same time using the Ctrl and Shift keys</param>
        /// <param name="Files">Returns a collection of Strings, that holds the path of specifies files</param>
        /// <param name="CreateFolder">Specifies whether the folder should be created if it does not exist</param>
        public extern virtual bool ShowOpenEx([In] int OwnerHwnd, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileName, [In, MarshalAs(UnmanagedType.BStr)] string InitDir, [In, MarshalAs(UnmanagedType.BStr)] string DefaultExt, [In, MarshalAs(UnmanagedType.BStr)] string Filter, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In, Optional, DefaultParameterValue(false)] bool SaveDialog, [In, Optional, DefaultParameterValue(false)] bool AllowMultiSelect, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref Collection Files, [In] bool CreateFolder = true);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Open a Open File dialog and returns only the path of the selected file. Simplified version of the Open File Dialog functions.
        /// </summary>
        public extern virtual string SelectAFile([In] int OwnerHwnd, [In, MarshalAs(UnmanagedType.BStr)] string InitDir, [In, MarshalAs(UnmanagedType.BStr)] string DefaultExt, [In, MarshalAs(UnmanagedType.BStr)] string Filter, [In, MarshalAs(UnmanagedType.BStr)] string Title);
        /// <summary>
        /// Values is marshaled as a SAFEARRAY of BSTR by reference. Whatever array the component
        /// leaves in it after the call replaces the caller's array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809360)]
        /// <summary>
        /// Checks if a string value exists in a string array.
        /// </summary>
        /// <param name="Value">Specifies the value that we want to check for existence in the array.</param>
        /// <param name="Values">Array to check in</param>
        /// <returns>Returns true if the value exists in the specified array; false otherwise.</returns>
        public extern virtual bool IsStringValueInArray([In, MarshalAs(UnmanagedType.BStr)] string Value, [In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_BSTR)] ref string[] Values);
        /// <summary>
        /// Value is marshaled as a VARIANT. Passing a managed array gives a VARIANT array, while
        /// any other object type becomes a non-array VARIANT, for which the documented result is
        /// false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        /// <summary>
        /// Tests if an array was initilized
        /// </summary>
        /// <param name="Value">Value to test. Must be a valid array.</param>
        /// <returns>Returns true if Value is an array and was initialized. False if Value is not an array or the array was not initialized.</returns>
        public extern virtual bool IsArrayInitialized([In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// The return is a VARIANT. It comes back as null when the parameter name is absent, so
        /// callers must test for null before casting to string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.Struct)]
        /// <summary>
        /// Returns the value of the specified parameter from the Tag string
        /// </summary>
        /// <param name="Tag">Tag to inspect</param>
        /// <param name="ParameterName">Name of the parameter</param>
        /// <param name="Delimiter">Specifies the delimiter</param>
        /// <returns>The parameter value if the parameter name exists within the tag; null otherwise.</returns>
        public extern virtual object GetTagParameter([In, MarshalAs(UnmanagedType.BStr)] string Tag, [In, MarshalAs(UnmanagedType.BStr)] string ParameterName, [In, MarshalAs(UnmanagedType.BStr)] string Delimiter = ";");
        /// <summary>
        /// Position is zero-based. ParamName is optional and in/out and receives the name found at
        /// that position, whatever ReturnFullExpression is set to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Returns the parameter value and name from the specified position
        /// </summary>
        /// <param name="Tag">Tag to inspect</param>
        /// <param name="Position">0 based index</param>
        /// <param name="ParamName">Name of the parameter</param>
        /// <param name="ReturnFullExpression">True to return the parameter name along with the value as NAME=VALUE; false to return the parameter value only</param>
        /// <param name="Delimiter">Specifies the delimiter</param>
        public extern virtual string GetTagParameterPos([In, MarshalAs(UnmanagedType.BStr)] string Tag, [In] int Position, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string ParamName, [In] bool ReturnFullExpression = false, [In, MarshalAs(UnmanagedType.BStr)] string Delimiter = ";");
        /// <summary>
        /// Delimiter defaults to ";", the same default as GetTagParameter, GetTagParameterPos and
        /// ReplaceTagParameter. A tag written with a non-default delimiter must be read back with
        /// the same one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string SetTagParameter([In, MarshalAs(UnmanagedType.BStr)] string Tag, [In, MarshalAs(UnmanagedType.BStr)] string ParameterName, [In, MarshalAs(UnmanagedType.BStr)] string Value, [In, MarshalAs(UnmanagedType.BStr)] string Delimiter = ";", [In] bool AllowRemoveParameter = true);
        /// <summary>
        /// This returns a new tag string rather than changing Tag, because BStr input parameters
        /// are passed by value. Callers must assign the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Replaces the value of an existing parameter with a new one. Throws error if the parameter does not exist.
        /// </summary>
        /// <param name="Tag">Tag to inspect</param>
        /// <param name="ParameterName">Name of the parameter</param>
        /// <param name="NewValue">The new value of the parameter</param>
        /// <param name="Delimiter">Specifies the delimiter</param>
        /// <returns>Returns the Tag string with the new parameter value.</returns>
        public extern virtual string ReplaceTagParameter([In, MarshalAs(UnmanagedType.BStr)] string Tag, [In, MarshalAs(UnmanagedType.BStr)] string ParameterName, [In, MarshalAs(UnmanagedType.BStr)] string NewValue, [In, MarshalAs(UnmanagedType.BStr)] string Delimiter = ";");
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string BrowseForFolder([In] int hwndOwner, [In, MarshalAs(UnmanagedType.BStr)] string Title);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        public extern virtual bool BrowseForFolderEx([In] int hwndOwner, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Folder);
        /// <summary>
        /// The pointer travels as a 32-bit int. It can only carry an address that fits in 32 bits,
        /// which ties this wrapper to a 32-bit process.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object ObjectFromPtr([In] int PointerAddr);
        /// <summary>
        /// Obj is marshaled as IDispatch by reference, so the runtime may hand the caller back a
        /// different wrapper after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object GetWeakRef([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Obj);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809372)]
        public extern virtual void ClearWeakRef([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Obj);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809373)]
        public extern virtual void WriteMiniDump([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Handle and the other hWnd parameters in this class are declared as 32-bit int, matching
        /// the COM signatures, not IntPtr.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        public extern virtual void ThinBorder([In] int Handle, [In] bool Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        /// <summary>
        /// Returns the object of a control if this a container control
        /// </summary>
        /// <param name="Control">Control for which we wants its object</param>
        /// <returns>Returns null if the specified control is not a valid container control or if the object property cannot be found.</returns>
        public extern virtual object ControlObject([In, MarshalAs(UnmanagedType.IDispatch)] object Control);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809376)]
        public extern virtual void SetEnabledSSTab([In, MarshalAs(UnmanagedType.IDispatch)] object Controls);
        /// <summary>
        /// The return is a 16-bit short, matching a VB Integer checkbox value. Use
        /// CheckBoxValue2Bool for the reverse conversion and keep the two paired.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809377)]
        public extern virtual short Bool2CheckBoxValue([In] bool Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809378)]
        public extern virtual bool CheckBoxValue2Bool([In] short Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809379)]
        public extern virtual bool IsAlphaNumOnly([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809380)]
        public extern virtual void PlaySndExclamation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809381)]
        public extern virtual bool PlaySnd([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] bool PlayExclamationWhenSndNotFound = true);
        /// <summary>
        /// Picture is passed by reference as an interface, so the caller's variable can be replaced
        /// by the component. The bytes come back as a SAFEARRAY of VT_UI1.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809382)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        public extern virtual byte[] SavePictureToStream([In, Out, MarshalAs(UnmanagedType.Interface)] ref StdPicture Picture);
        /// <summary>
        /// Data is in/out, so the caller's array reference may be replaced after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809383)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual StdPicture LoadPictureFromStream([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] Data);
        /// <summary>
        /// An empty string is returned both on cancel and when the user confirms an empty entry.
        /// Use ShowInputBoxEx when the two cases must be told apart.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Displays an input type dialog
        /// </summary>
        /// <param name="Prompt">Text to display</param>
        /// <param name="Title">Dialog title</param>
        /// <param name="Default">Default text</param>
        /// <returns>Returns an empty string ("") if the user has cancelled the dialog</returns>
        public extern virtual string ShowInputBox([In, MarshalAs(UnmanagedType.BStr)] string Prompt, [In, MarshalAs(UnmanagedType.BStr)] string Title = "Tordezo Enterprise", [In, MarshalAs(UnmanagedType.BStr)] string Default = "");
        /// <summary>
        /// Cancel is the only reliable cancel signal here. Initialise it before the call, because
        /// it is marshaled in as well as out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809385)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Displays an input type dialog. Will return the cancel param to true, if the user presses the cancel button
        /// </summary>
        /// <param name="Prompt">Text to display</param>
        /// <param name="Title">Dialog title</param>
        /// <param name="Default">Default value</param>
        /// <param name="CanCancel">Specifies if the user can cancel the dialog</param>
        /// <param name="Cancel">This param will return true if the user cancels the dialog</param>
        public extern virtual string ShowInputBoxEx([In, MarshalAs(UnmanagedType.BStr)] string Prompt, [In, Optional, DefaultParameterValue("Tordezo Enterprise"), MarshalAs(UnmanagedType.BStr)] string Title, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Default, [In, Optional, DefaultParameterValue(true)] bool CanCancel, [In, Out, Optional] ref bool Cancel);
        /// <summary>
        /// The return is marshaled as COM Currency, a 64-bit integer scaled by 10,000. Only four
        /// decimal places survive; for example, 1.23456 cannot come back exactly and is held as
        /// 1.2346. Values beyond about ±922 trillion cannot be represented.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public extern virtual decimal ShowInputBoxNumber([In, MarshalAs(UnmanagedType.BStr)] string Prompt, [In, Optional, DefaultParameterValue("Tordezo Enterprise"), MarshalAs(UnmanagedType.BStr)] string Title, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Default, [In, Optional, DefaultParameterValue(true)] bool CanCancel, [In, Out, Optional] ref bool Cancel);
        /// <summary>
        /// DateValue is an optional VARIANT. When omitted, the marshaler passes a missing-argument
        /// VARIANT, not null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809387)]
        public extern virtual DateTime ShowDatePicker([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DateValue);
        /// <summary>
        /// DateValue is in/out. The picked date comes back through it as a VARIANT, so cast it
        /// after checking the boolean result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809388)]
        public extern virtual bool ShowDatePickerEx([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [In] bool AllowClose = true);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809389)]
        public extern virtual bool ShowDateTimePicker([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, MarshalAs(UnmanagedType.BStr)] string TimeText, [In, MarshalAs(UnmanagedType.BStr)] string CloseText, [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [In] bool AllowClose = true);
        /// <summary>
        /// XPos and YPos are Optional without defaults, so a C# caller that omits them sends 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809390)]
        public extern virtual DateTime ShowDatePickerPos([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DateValue, [In, Optional] int XPos, [In, Optional] int YPos);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809391)]
        public extern virtual bool ShowDatePickerExPos([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [In, Optional, DefaultParameterValue(true)] bool AllowClose, [In, Optional] int XPos, [In, Optional] int YPos);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809392)]
        public extern virtual bool ShowDateTimePickerPos([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, MarshalAs(UnmanagedType.BStr)] string TimeText, [In, MarshalAs(UnmanagedType.BStr)] string CloseText, [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [In, Optional, DefaultParameterValue(true)] bool AllowClose, [In, Optional] int XPos, [In, Optional] int YPos);
        /// <summary>
        /// ShowBorder is declared in/out with a default of true. Because it is a ref parameter, C#
        /// callers must still supply a variable. ShowTime and PositionHwnd come after the optional
        /// block so they keep their own C# defaults.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809393)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object ShowDateTimePickerEx2([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, MarshalAs(UnmanagedType.BStr)] string TimeText, [In, MarshalAs(UnmanagedType.BStr)] string CloseText, [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [In, Optional, DefaultParameterValue(true)] bool AllowClose, [In, Optional] int XPos, [In, Optional] int YPos, [In, Out, Optional, DefaultParameterValue(true)] ref bool ShowBorder, [In] bool ShowTime = false, [In] int PositionHwnd = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809394)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetFileText([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Decrypt must match the Encrypt flag used with CreateCompressedFile for the same file.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809395)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetCompressedFileText([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] bool Decrypt = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809396)]
        public extern virtual void CreateTextFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// Data is a string. To write binary content, use CompressData or the file methods that
        /// take byte arrays.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809397)]
        public extern virtual void CreateCompressedFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Data, [In] bool Encrypt = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809398)]
        public extern virtual bool FileExists([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809399)]
        public extern virtual bool FileIsReadOnly([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809400)]
        public extern virtual bool FolderExists([In, MarshalAs(UnmanagedType.BStr)] string FolderName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809401)]
        /// <summary>
        /// Returns the count of files in a folder. This function does not count the number of sub-folders. Ony file count is returned.
        /// </summary>
        /// <param name="Folder">Folder to scan the files of.</param>
        /// <returns>The count of all files in the specified folder.</returns>
        public extern virtual int GetFolderFilesCount([In, MarshalAs(UnmanagedType.BStr)] string Folder);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809402)]
        public extern virtual bool CreateFolder([In, MarshalAs(UnmanagedType.BStr)] string Path);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809403)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetFolderName([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809404)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetFileName([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809405)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetFileExtension([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The size comes back as a VARIANT, not a fixed integer type, so check its runtime type
        /// before converting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809406)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetFileSize([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The file contents come back as a SAFEARRAY of VT_UI1 and reach the caller as a managed
        /// byte[] copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809407)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        public extern virtual byte[] GetFileData([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809408)]
        public extern virtual bool DeleteFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809409)]
        public extern virtual bool RenameFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string NewName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809410)]
        public extern virtual bool RenameFolder([In, MarshalAs(UnmanagedType.BStr)] string FolderName, [In, MarshalAs(UnmanagedType.BStr)] string NewName);
        /// <summary>
        /// OverWrite defaults to true in C#. Pass false explicitly to keep an existing destination.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809411)]
        public extern virtual bool CopyFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string Destination, [In] bool OverWrite = true);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809412)]
        public extern virtual bool CopyFolder([In, MarshalAs(UnmanagedType.BStr)] string FolderName, [In, MarshalAs(UnmanagedType.BStr)] string Destination, [In] bool OverWriteFiles = true);
        /// <summary>
        /// Force defaults to true when omitted from C#.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809413)]
        public extern virtual bool DeleteFolder([In, MarshalAs(UnmanagedType.BStr)] string Path, [In] bool Force = true);
        /// <summary>
        /// When Create is false and the shell folder does not exist, the documented result is an
        /// empty string, so check for empty before using the path.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809414)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Returns the path to a queried Shell Folder
        /// </summary>
        /// <param name="Folder">Queried Shell Folder constant</param>
        /// <param name="Create">Specifies if the folder should be created if it does not exist.</param>
        /// <returns>Returns an empty string if the requested Shell Folder does not exist and the Create parameter is false.</returns>
        public extern virtual string GetFolderPath([In] ShellSpecialFolder Folder, [In] bool Create = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809415)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string AppendPath([In, MarshalAs(UnmanagedType.BStr)] string Path, [In, MarshalAs(UnmanagedType.BStr)] string More);
        /// <summary>
        /// Values is a by-reference SAFEARRAY of VARIANT, so every element may be any
        /// VARIANT-compatible type, and the array reference can be replaced on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809416)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string CombinePath([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] Values);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809417)]
        public extern virtual bool HasReadWriteAccessToFolder([In, MarshalAs(UnmanagedType.BStr)] string strFolder);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809418)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string StripPathRoot([In, MarshalAs(UnmanagedType.BStr)] string Path);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809419)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetUniqueFileName([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809420)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetUniqueFolderName([In, MarshalAs(UnmanagedType.BStr)] string FolderName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809421)]
        /// <summary>
        /// Fits one column to its data in a ListView. If some heading is longer it will not be cut.
        /// </summary>
        /// <param name="hWnd">Specifies the hWnd of the ListView control</param>
        /// <param name="Column">Specifies the column to be resized</param>
        public extern virtual void ListViewAutoSizeCol([In] int hWnd, [In] int Column);
        /// <summary>
        /// x and Y are single-precision floats. Item and SubItem are optional in/out results and
        /// are only meaningful when the method returns true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809422)]
        /// <summary>
        /// Checks if a detailView ListView hit part of the ListView control.
        /// </summary>
        /// <param name="x">Mouse x</param>
        /// <param name="Y">Mouse Y</param>
        /// <param name="ListViewControl">ListView Control</param>
        /// <param name="Item">Item hitted. By reference</param>
        /// <param name="SubItem">SubItem hitted. By Reference</param>
        /// <returns>True if a ListItem of the ListView was hitted; False otherwise.</returns>
        public extern virtual bool ListViewHitTest([In] float x, [In] float Y, [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object ListViewControl, [In, Out, Optional] ref int Item, [In, Out, Optional] ref int SubItem);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809423)]
        /// <summary>
        /// Performs a fast comparison between two strings.
        /// </summary>
        /// <returns>Returns True if the two strings are identical; False otherwise.</returns>
        public extern virtual bool FindString([In, MarshalAs(UnmanagedType.BStr)] string String1, [In, MarshalAs(UnmanagedType.BStr)] string String2);
        /// <summary>
        /// DateValue is a VARIANT. A managed DateTime or a string both marshal into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809424)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Returns a date with its format converted to full ISO date
        /// </summary>
        /// <param name="DateValue">Date to return in ISO Format</param>
        /// <param name="UseTime">Specifies if ISO Date should contain time</param>
        public extern virtual string FormatISODate([In, MarshalAs(UnmanagedType.Struct)] object DateValue, [In] bool UseTime = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809425)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Formats a decimal value to a string.
        /// </summary>
        /// <param name="Value">Value to convert to Decimal first and then format.</param>
        /// <returns>Formatted string.</returns>
        public extern virtual string FormatDecimal([In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// The expression is evaluated inside the component. A malformed expression surfaces as a
        /// COMException in managed code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809426)]
        [return: MarshalAs(UnmanagedType.Struct)]
        /// <summary>
        /// Same as eval jscript function. Evaluates a javascript expression like arithmetical etc ...
        /// </summary>
        /// <exception cref="Exception">Will throw an error in case that the javascript expression is wrong.</exception>
        public extern virtual object Evaluate([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809427)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Converts the specified RTF formatted text to plain text.
        /// </summary>
        /// <param name="Value">The RTF formatted text to convert.</param>
        /// <returns>The plain displayable text of the specified RTF string.</returns>
        public extern virtual string ConvertRTF2Text([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809428)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Converts plain text to RTF formatted text using the settings defined in the custom RTF header.
        /// </summary>
        /// <param name="Value">Plain displayable text</param>
        /// <param name="IgnoreRTFSource">Identifies if it should ignore the RTF header object rtf source property and use its own source.</param>
        /// <returns>The plain displayable text converted to RTF formatted text.</returns>
        public extern virtual string ConvertText2RTF([In, MarshalAs(UnmanagedType.BStr)] string Value, [In] bool IgnoreRTFSource = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809429)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Appends a new text to an RTF source.
        /// </summary>
        /// <param name="TextRTF">The initial RTF source.</param>
        /// <param name="TextToAppend">Text to append to the specified TextRTF.</param>
        /// <param name="SeparatorText">Specifies the separator placed between TextRTF and TextToAppend.</param>
        /// <returns>Returns a new RTF source containing the initial TextRTF and the TextToAppend.</returns>
        public extern virtual string AppendText2RTF([In, MarshalAs(UnmanagedType.BStr)] string TextRTF, [In, MarshalAs(UnmanagedType.BStr)] string TextToAppend, [In, Optional, MarshalAs(UnmanagedType.BStr)] string SeparatorText);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809430)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        /// <summary>
        /// Returns an InstanceOf an off-screen RichTextBox .net control or null if this object does not support this control
        /// </summary>
        /// <returns>RichTextBox .Net control instance or null if this object does not support this control or the control cannot be loaded.</returns>
        public extern virtual object GetRichTextControlInstance();
        /// <summary>
        /// This is dispatch id 1610809433, not the next number after 1610809430. Ids must match the
        /// type library exactly, because late-bound callers resolve members by them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809433)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Retrieves the serial number of the currently logged on user from the Windows Operating system.
        /// </summary>
        public extern virtual string GetCurrentUserSerialNumber();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809435)]
        public extern virtual void WriteToWindowsEventLog([In, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr)] string Text, [In] EventLogTypeEnum LogType, [In] int EventID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809436)]
        /// <summary>
        /// Writes a new value in the specified log file
        /// </summary>
        /// <param name="Source">Identifies the source of the log (ie the function or property name which logs the text)</param>
        /// <param name="Text">Specifies the text to write in the log file</param>
        /// <param name="ResetFile">Specifies if the log file should be reset and recreated</param>
        public extern virtual void WriteToLog([In, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr)] string Text, [In] bool ResetFile = false);
        /// <summary>
        /// When RaiseError is true, the logged error surfaces to the managed caller as a
        /// COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809437)]
        /// <summary>
        /// Writes an error in the log file and optinally raises it back
        /// </summary>
        /// <param name="Number">Specifies the error number.</param>
        /// <param name="Source">Specifies the source of the error</param>
        /// <param name="Description">Specifies error's description</param>
        /// <param name="Line">Specifies the error's line in source code</param>
        /// <param name="RaiseError">Specifies if the error should be raised back</param>
        public extern virtual void LogError([In] int Number, [In, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr)] string Description, [In] int Line, [In] bool RaiseError = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809438)]
        /// <summary>
        /// Writes an error to the log file and then raise the error again
        /// </summary>
        /// <param name="Number">Specifies the error's number</param>
        /// <param name="Source">Specifies the error's source</param>
        /// <param name="Description">Specifies the error's description</param>
        /// <param name="Line">Specifies the error's line in source code</param>
        public extern virtual void LogAndRaiseOriginalError([In] int Number, [In, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr)] string Description, [In] int Line);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809439)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetTempFolderPath();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809440)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Returns the path of a tempory file name to be created in the specified folder
        /// </summary>
        /// <param name="strTempFolderPath">Folder in which we want to have a temp file.</param>
        /// <returns>A temp file name to be used in the specified folder</returns>
        public extern virtual string GetTempFileNameForDirectory([In, MarshalAs(UnmanagedType.BStr)] string strTempFolderPath);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809441)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetTempFileName();
        /// <summary>
        /// IndexWhenNotFound defaults to -1 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809442)]
        /// <summary>
        /// Selects an item of the combo box based on the specified item data
        /// </summary>
        /// <param name="ItemData">Item data to search and select it</param>
        /// <param name="ComboControl">Combo box to change the val</param>
        /// <param name="IndexWhenNotFound">Indicates index when item is not found</param>
        public extern virtual void SetComboValue([In] int ItemData, [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object ComboControl, [In] int IndexWhenNotFound = -1);
        /// <summary>
        /// ShowMode uses Win.ESW, defaulting to SW_SHOWNORMAL. When Wait is true, the call blocks
        /// the calling thread until the started process exits.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809443)]
        /// <summary>
        /// Executes a file. Same as ShellExecute on api
        /// </summary>
        /// <param name="hWnd">Specifies the hwnd of the window that own the shell process.</param>
        /// <param name="Verb">Specifies the verb to send to shell</param>
        /// <param name="Directory">Specifies the root path</param>
        public extern virtual void ShellExec([In] int hWnd, [In] ShellVerbEnum Verb, [In, MarshalAs(UnmanagedType.BStr)] string File, [In, MarshalAs(UnmanagedType.BStr)] string Arguments = "", [In, MarshalAs(UnmanagedType.BStr)] string Directory = "", [In] Win.ESW ShowMode = Win.ESW.SW_SHOWNORMAL, [In] bool Wait = false);
        /// <summary>
        /// Unlike ShellExec, this returns an int status. Wait blocks in the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809444)]
        /// <summary>
        /// Executes a file as administrator. This will result in a UAC dialog displaying if UAC is enabled. Same as ShellExecute on api
        /// </summary>
        /// <param name="hWnd">Specifies the hwnd of the window that own the shell process.</param>
        /// <param name="Verb">Specifies the verb to send to shell</param>
        /// <param name="File">Specifies the file to be executed</param>
        /// <param name="Arguments">Specifies the command line arguments</param>
        /// <param name="Directory">Specifies the start path for the process to be created</param>
        /// <param name="ShowMode">Specifies the window show mode</param>
        /// <param name="Wait">True to wait the process to finish; False otherwise</param>
        /// <returns>Return value as NT api</returns>
        public extern virtual int ShellExecForAdmin([In] int hWnd, [In] ShellVerbEnum Verb, [In, MarshalAs(UnmanagedType.BStr)] string File, [In, MarshalAs(UnmanagedType.BStr)] string Arguments = "", [In, MarshalAs(UnmanagedType.BStr)] string Directory = "", [In] Win.ESW ShowMode = Win.ESW.SW_SHOWNORMAL, [In] bool Wait = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809445)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Removes the last line of specified text in case that we call later Split. Split would return an empty item in its array.
        /// </summary>
        /// <param name="Value">Text source</param>
        /// <returns>Returns the Value after the its last line is removed.</returns>
        public extern virtual string RemoveLastLine([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// Char is an int character code, not a string. Pass the code of the character to count.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809446)]
        /// <summary>
        /// Returns an Integer value with a count of a char in a String
        /// </summary>
        /// <param name="Value">Source String</param>
        /// <param name="Char">Char to count in the Source String</param>
        public extern virtual int CountChar([In, MarshalAs(UnmanagedType.BStr)] string Value, [In] int Char);
        /// <summary>
        /// The output must be reversed with UncompressDataToString.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809447)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        /// <summary>
        /// Compresses the specified string. Returns the byte array of the compressed string in the return value. 
        /// </summary>
        /// <param name="Value">String to compress</param>
        /// <returns>Returns the byte array of the compressed string.</returns>
        public extern virtual byte[] CompressString([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809448)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Uncompresses a buffer into a new string.
        /// </summary>
        /// <param name="Data">Buffer to be un-compressed</param>
        public extern virtual string UncompressDataToString([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] Data);
        /// <summary>
        /// The output must be reversed with UncompressData. Data is in/out, so the caller's array
        /// may be replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809449)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        /// <summary>
        /// Compresses the specified data (can be unicode data as well).
        /// </summary>
        /// <param name="Data">A byte array that contains the data to compress</param>
        /// <returns>Returns a compressed byte array.</returns>
        public extern virtual byte[] CompressData([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809450)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        public extern virtual byte[] UncompressData([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809451)]
        /// <summary>
        /// Tests if the passed value is a guid in the form {GUID}
        /// </summary>
        /// <param name="Value">Value to test if is a guid</param>
        /// <returns>Returns true if the specified value is a guid; false otherwise</returns>
        public extern virtual bool IsGUID([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809452)]
        /// <summary>
        /// Displays a wait progress bar dialog on the screen
        /// </summary>
        /// <param name="Interval">Specifies the interval of the timer</param>
        /// <param name="Caption">Specifies the caption of the dialog form</param>
        /// <param name="Title">Specifies the title of the dialog form</param>
        /// <param name="CanCancel">Specifies if the user can cancel the dialog form progress</param>
        /// <param name="CancelWarningMessage">Specifies the message to display if the user try to cancel the dialog</param>
        /// <returns>True if the user executed the loop until the end; False if the user cancelled it.</returns>
        public extern virtual bool DisplayWaitProgress([In] int Interval, [In, MarshalAs(UnmanagedType.BStr)] string Caption, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CanCancel = true, [In, MarshalAs(UnmanagedType.BStr)] string CancelWarningMessage = "");
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809453)]
        /// <summary>
        /// Tests if the given key exists in the specified collection
        /// </summary>
        /// <param name="Key">Collection key</param>
        /// <param name="Col">Collection</param>
        /// <returns>Returns true if the key exists in the collection; false otherwise.</returns>
        public extern virtual bool IsInCollection([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, Out, MarshalAs(UnmanagedType.Interface)] ref Collection Col);
        /// <summary>
        /// This returns -1 when the item is absent, so guard against -1 before using the result as
        /// an index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809454)]
        /// <summary>
        /// Returns the index of the specified item
        /// </summary>
        /// <param name="Item">Item to search the index of in the collection</param>
        /// <param name="Col">Collection to search in</param>
        /// <returns>Returns -1 if the item does not exist in the collection; otherwise index of the item is returned.</returns>
        public extern virtual int IndexOf([In, MarshalAs(UnmanagedType.Struct)] object Item, [In, MarshalAs(UnmanagedType.Interface)] Collection Col);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809455)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetCollectionString([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, Out, MarshalAs(UnmanagedType.Interface)] ref Collection Col);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809456)]
        /// <summary>
        /// Compares two byte arrays and returns true if they are the same or false otherwise.
        /// </summary>
        /// <param name="Value1">Value 1 to compare</param>
        /// <param name="Value2">Value 2 to compare</param>
        /// <returns>True if the byte arrays are identical; False otherwise.</returns>
        public extern virtual bool CompareByteArray([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] Value1, [In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] Value2);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809457)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string FormatSID([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] Sid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809458)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        public extern virtual byte[] SID2ByteArray([In, MarshalAs(UnmanagedType.BStr)] string Sid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809459)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Removes any chr(0) (null or Nothing) chars from the specified string expression.
        /// </summary>
        /// <param name="Value">Specifies the string to strip chr(0) chars.</param>
        /// <returns>The specified string without chr(0) characters.</returns>
        public extern virtual string StripNulls([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809460)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string StripWin32ShellInvalidChars([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// The return is a processor code, with -1 meaning unknown, as listed in the summary.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809461)]
        /// <summary>
        /// Retrieves user's platform
        /// </summary>
        /// <returns>Returns one of the following values (CPU_Unknown: -1   CPU_x86: PROCESSOR_INTEL_386   CPU_intel_PENTIUM: PROCESSOR_INTEL_PENTIUM   CPU_intel_itanium: PROCESSOR_INTELIA64   CPU_amd_x64: PROCESSOR_AMD_X8664)</returns>
        public extern virtual int GetUserPlatform();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809462)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetMachineName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809463)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Returns the name of the user account that the application is running under.
        /// </summary>
        /// <returns>Returns the name of the user that the application is running under.</returns>
        public extern virtual string GetCurrentUserName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809464)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual CTimeZones GetTimeZoneList();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809466)]
        public extern virtual bool SetScriptDebuggerEnabled([In] bool Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809467)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public extern virtual object CreateDotNetObject([In, MarshalAs(UnmanagedType.BStr)] string AssemblyFile, [In, MarshalAs(UnmanagedType.BStr)] string TypeName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809468)]
        /// <summary>
        /// Splits the specified Progid string into a file path and a progid name
        /// </summary>
        /// <param name="ProgIdString">ProgId string to split.</param>
        /// <param name="FileName">Returns the file path part</param>
        /// <param name="ProgId">Returns the progid part</param>
        public extern virtual void SplitProgIdString([In, MarshalAs(UnmanagedType.BStr)] string ProgIdString, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileName, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string ProgId);
        /// <summary>
        /// This returns -1, 0 or 1 under the same convention as VersionComp. Do not mix the two for
        /// the same version format without checking that both accept it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809469)]
        /// <summary>
        /// Compares two string versions and returns -1 if the version1 is lower than version2, 0 if the two versions are the same or 1 if version1 is greater than version2.
        /// </summary>
        public extern virtual int CompareVersions([In, MarshalAs(UnmanagedType.BStr)] string Version1, [In, MarshalAs(UnmanagedType.BStr)] string Version2);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809470)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetObjectProgID([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Obj);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809471)]
        public extern virtual int SendStringMessage([In] int SenderHwnd, [In] int SendToHwnd, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809472)]
        /// <summary>
        /// Makes the focus rect of the specified control visible
        /// </summary>
        /// <param name="ControlHwnd">The hWnd of the focus rect to be visible.</param>
        public extern virtual void MakeFocusRectVisible([In] int ControlHwnd);
        /// <summary>
        /// LoWord and HiWord are each taken as 32-bit ints and combined into one 32-bit value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809473)]
        /// <summary>
        /// Combines the specified low-order and high-order variables
        /// </summary>
        /// <param name="LoWord">Low-order word</param>
        /// <param name="HiWord">High-order word</param>
        /// <returns>Returns the combined low order and high order values</returns>
        public extern virtual int MakeLong([In] int LoWord, [In] int HiWord);
        /// <summary>
        /// DWord is passed by reference, and a 16-bit short is returned. HiWord returns a 16-bit
        /// short in the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809474)]
        public extern virtual short LoWord([In, Out] ref int DWord);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809475)]
        public extern virtual short HiWord([In, Out] ref int DWord);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809476)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Retrieves the specified shortened path and file name to its long form.
        /// </summary>
        /// <param name="ShortName">Path of the file or folder to convert</param>
        /// <returns>The long form of the specified path</returns>
        public extern virtual string GetLongName([In, MarshalAs(UnmanagedType.BStr)] string ShortName);
        /// <summary>
        /// The color is an OLE_COLOR carried as uint. Cancel is in/out and is the signal to check
        /// before trusting the returned color.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809477)]
        [return: ComAliasName("stdole.OLE_COLOR")]
        /// <summary>
        /// Displays the color selection dialog and returns the selected color
        /// </summary>
        /// <param name="InitialColor">Specifies the color initially selected in the dialog.</param>
        /// <param name="OwnerHwnd">Specifies the dialogs owner Hwnd</param>
        /// <param name="Cancel">Returns true if the user cancelled the dialog.</param>
        /// <returns>Returns the selected color by the user.</returns>
        public extern virtual uint SelectColor([In, Optional, ComAliasName("stdole.OLE_COLOR")] uint InitialColor, [In, Optional, DefaultParameterValue(0)] int OwnerHwnd, [In, Out, Optional] ref bool Cancel);
        /// <summary>
        /// This returns -1 when Char does not occur in Value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809479)]
        /// <summary>
        /// Retrieves the last char position from the last occurance
        /// </summary>
        /// <param name="Value">Value to search for the last occurence of char</param>
        /// <param name="Char">Specifies the char to search for</param>
        /// <returns>Returns the last occurence of char into the string if it exist; -1 if it does not exist.</returns>
        public extern virtual int GetLastCharPosFromString([In, MarshalAs(UnmanagedType.BStr)] string Value, [In, MarshalAs(UnmanagedType.BStr)] string Char);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809480)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Computes a checksum of the specified string.
        /// </summary>
        /// <param name="Text">Text to computes its checksum</param>
        /// <returns>Returns the computed checksum</returns>
        public extern virtual string GetCheckSum([In, MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// Quality defaults to 80 when omitted. Destination is a VARIANT by reference, so the
        /// component may replace it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809481)]
        /// <summary>
        /// Saves the Picture as a JPEG .
        /// </summary>
        /// <param name="Pic">Picture object</param>
        /// <param name="Destination">Destination stream.</param>
        /// <param name="Quality">Specifies JPEG quality.</param>
        /// <returns>Return true if the save succeeded.</returns>
        public extern virtual bool SaveJPG([In, MarshalAs(UnmanagedType.Interface)] StdPicture Pic, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Destination, [In] int Quality = 80);
        /// <summary>
        /// DestinationFile is in/out, so the path actually used may be written back to the caller's
        /// variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809482)]
        /// <summary>
        /// Saves the Picture as a JPEG.
        /// </summary>
        /// <param name="Pic">Picture to convert to JPEG</param>
        /// <param name="DestinationFile">Specifies file name to create.</param>
        /// <param name="Quality">Specifies JPEG quality.</param>
        public extern virtual bool SaveJPGToFile([In, MarshalAs(UnmanagedType.Interface)] StdPicture Pic, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DestinationFile, [In] int Quality = 80);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809483)]
        /// <summary>
        /// Loads a JPEG picture from an image Object. The Object can can be an IStream or ADODB stream.
        /// </summary>
        /// <param name="Data">JPEG Stream or ADODB stream</param>
        /// <param name="Destination">Destination picture object</param>
        /// <returns>Returns true if the picture as been created; false otherwise.</returns>
        public extern virtual bool LoadJPG([In, MarshalAs(UnmanagedType.Struct)] object Data, [In, Out, MarshalAs(UnmanagedType.Interface)] ref StdPicture Destination);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809484)]
        [return: MarshalAs(UnmanagedType.Interface)]
        /// <summary>
        /// Loads a JPEG picture from a stream directly to a picture object.
        /// </summary>
        /// <param name="Data">JPEG Stream or ADODB stream</param>
        /// <returns>Returns the Picture instance; Nothing otherwise.</returns>
        public extern virtual StdPicture LoadJPGDirect([In, MarshalAs(UnmanagedType.Struct)] object Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809485)]
        [return: MarshalAs(UnmanagedType.Interface)]
        /// <summary>
        /// Loads a bitmap or icon from a http URL
        /// </summary>
        /// <param name="URL">Specifies the URL of the file.</param>
        /// <returns>A picture instance; Nothing in case of download error</returns>
        public extern virtual StdPicture GetPictureFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809486)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Gets just the title of the specified window
        /// </summary>
        /// <param name="hWnd">The Hwnd</param>
        /// <returns>The window title</returns>
        public extern virtual string GetText([In] int hWnd);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809487)]
        /// <summary>
        /// Sets just the title of the specified window with no events.
        /// </summary>
        /// <param name="hWnd">The hwnd</param>
        /// <param name="Value">The Value</param>
        public extern virtual void SetText([In] int hWnd, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809488)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_I4)]
        /// <summary>
        /// Builds a safearray of longs from the specified values.
        /// </summary>
        /// <param name="Values">Paramarray values</param>
        /// <returns>A safearray of longs</returns>
        public extern virtual int[] BuildLongArray([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] Values);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809489)]
        /// <summary>
        /// Tests if the specified window is enabled. An enabled window is a window that accepts mouse and keyboard input. A disabled window doesn't.
        /// </summary>
        /// <param name="hWnd">Specifies the handle to check.</param>
        /// <returns>If the window is enabled, the return value is true; If the window is disabled, the return value is false.</returns>
        public extern virtual bool IsWindowEnabled([In] int hWnd);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809490)]
        [return: MarshalAs(UnmanagedType.Struct)]
        /// <summary>
        /// Reboots the machine.
        /// </summary>
        public extern virtual object RebootSystem();
        /// <summary>
        /// Value is marshaled as Currency, so the scale and range limits described for
        /// ShowInputBoxNumber apply before any formatting happens.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809491)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Formats a currency value using the Currency format.
        /// </summary>
        /// <param name="Value">Value to format</param>
        public extern virtual string FormatCurrency([In, MarshalAs(UnmanagedType.Currency)] decimal Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809492)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string FormatNumber([In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// The return is -1 when the decimals cannot be counted, so check for it before using the
        /// count.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809494)]
        /// <summary>
        /// Counts the number of decimals in an expression.
        /// </summary>
        /// <param name="Expression">The expression which we need to test for decimals.</param>
        /// <returns>Returns the count of decimals. -1 if the decimals cannot be counted (error state)</returns>
        public extern virtual short DecimalsCount([In, MarshalAs(UnmanagedType.Struct)] object Expression);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809495)]
        /// <summary>
        /// Opens the specified file in Excel. This functions requires that Excel is installed
        /// </summary>
        /// <param name="FileName">FileName to load into Excel.</param>
        public extern virtual void OpenExcel([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The result is Currency, which carries at most four decimal places.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809496)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public extern virtual decimal ValCurrency([In, MarshalAs(UnmanagedType.BStr)] string Expression);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809497)]
        public extern virtual double ValDouble([In, MarshalAs(UnmanagedType.BStr)] string Expression);
        /// <summary>
        /// The result is a VARIANT, so check its runtime type before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809498)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object ValDecimal([In, MarshalAs(UnmanagedType.BStr)] string Expression);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809499)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string ValString([In, MarshalAs(UnmanagedType.BStr)] string Expression);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809500)]
        /// <summary>
        /// Just autosizes a combo drop down list for its largest item.
        /// </summary>
        /// <param name="hWnd">The Hwnd of the combo box</param>
        public extern virtual void AutoSizeDropDownList([In] int hWnd);
        /// <summary>
        /// localTime is an optional VARIANT. When omitted, a missing-argument VARIANT is passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809501)]
        /// <summary>
        /// Returns local date from a GMT number.
        /// </summary>
        /// <param name="GMT">GMT to convert.</param>
        /// <param name="localTime">Optional local time.</param>
        public extern virtual DateTime ConvertLocalTimeFromGMT([In] int GMT, [In, Optional, MarshalAs(UnmanagedType.Struct)] object localTime);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809503)]
        /// <summary>
        /// Converts a local time to a GMT time
        /// </summary>
        /// <param name="localTime">The local time to convert.</param>
        public extern virtual DateTime ConvertLocalTimeToGMT([In, Optional, MarshalAs(UnmanagedType.Struct)] object localTime);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809504)]
        /// <summary>
        /// Converts a GMT to local time.
        /// </summary>
        /// <param name="GMT">The GMT to convert to local time</param>
        /// <returns>Returns a local time.</returns>
        public extern virtual DateTime ConvertGMTToLocalTime([In] DateTime GMT);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809506)]
        /// <summary>
        /// Validates that a file name is a valid file name and does not contain invalid characters
        /// </summary>
        /// <param name="FileName">FileName to validate.</param>
        /// <returns>Returns true if the FileName passed the test.</returns>
        public extern virtual bool ValidateFileName([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// cLocks defaults to 0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809507)]
        /// <summary>
        /// Returns the machine cpu speed.
        /// </summary>
        public extern virtual int GetCpuSpeed([In, Optional, DefaultParameterValue(0)] int cLocks);
        /// <summary>
        /// MaxLenght is spelled this way in the signature. Named-argument callers must use that
        /// exact spelling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809508)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string CompactPath([In, MarshalAs(UnmanagedType.BStr)] string Path, [In] int MaxLenght);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809509)]
        /// <summary>
        /// Tests when a value exists in the specified array.
        /// </summary>
        /// <param name="Value">Value to lookup</param>
        /// <param name="Values">Values array to look in</param>
        /// <returns>True if it exits; False otherwise</returns>
        public extern virtual bool IsInArray([In, MarshalAs(UnmanagedType.Struct)] object Value, [In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] Values);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809510)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Converts multi line text into a single line of text. End of line is specified by the EndOfLineCharacter parameter
        /// </summary>
        /// <param name="SourceText">Text to convert</param>
        /// <param name="EndOfLineCharacter">Character of marking the end of the line</param>
        /// <returns>A single line text</returns>
        public extern virtual string ConvertMultiToSingleLine([In, MarshalAs(UnmanagedType.BStr)] string SourceText, [In, MarshalAs(UnmanagedType.BStr)] string EndOfLineCharacter = " - ");
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809511)]
        /// <summary>
        /// Checks if an IP Address is valid
        /// </summary>
        /// <param name="IPAddress">IP to check</param>
        /// <returns>Returns true if the IPAddress is valid; False otherwise.</returns>
        public extern virtual bool IsValidIPAddress([In, MarshalAs(UnmanagedType.BStr)] string IPAddress);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809512)]
        /// <summary>
        /// Checks if the specified string is a valid email address.
        /// </summary>
        /// <param name="EmailAddress">Email address to test if valid</param>
        /// <returns>True if it is valid; False otherwise</returns>
        public extern virtual bool IsValidEmailAddress([In, MarshalAs(UnmanagedType.BStr)] string EmailAddress);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809513)]
        /// <summary>
        /// Determines if the user's OS is prior Vista
        /// </summary>
        /// <returns>Returns True if the user's OS is prior Vista; False otherwise.</returns>
        public extern virtual bool IsOSPriorVista();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809514)]
        public extern virtual void RepaintWindow([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object objThis, [In] bool bClientAreaOnly = true);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809515)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string UrlEscape([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809516)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string UrlUnescape([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809517)]
        /// <summary>
        /// Compares two versions as in Version1.Revision and Version2.Revision.
        /// </summary>
        /// <returns>Returns 0 if the two verisons are the same; -1 if the Version1 is before Version2 or 1 if the the Version1 is after the Version2</returns>
        public extern virtual int VersionComp([In, MarshalAs(UnmanagedType.BStr)] string Version1, [In, MarshalAs(UnmanagedType.BStr)] string Version2);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809518)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetRootURL_dotCOM();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809519)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetRootURL_dotCA();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809520)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetRootURLSecured_dotCA();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809521)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetRootURLSecured_dotCOM();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809522)]
        /// <summary>
        /// Draws a picture transparent based on a specified source DC and TransColor
        /// </summary>
        /// <param name="DestDC">Dest DC to draw to</param>
        /// <param name="DestX">Dest DC to draw to X</param>
        /// <param name="DestY">Dest DC to draw to Y</param>
        /// <param name="Width">Picture width</param>
        /// <param name="Height">Picture height</param>
        /// <param name="SrcDC">Picture DC</param>
        /// <param name="SrcX">Picture DC X</param>
        /// <param name="SrcY">Picture DC Y</param>
        /// <param name="TransColor">Transparent color to remove</param>
        public extern virtual void DrawTransparent([In] int DestDC, [In] int DestX, [In] int DestY, [In] int Width, [In] int Height, [In] int SrcDC, [In] int SrcX, [In] int SrcY, [In, ComAliasName("stdole.OLE_COLOR")] uint TransColor);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809523)]
        public extern virtual void OutputDebugString([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// Args is a by-reference SAFEARRAY of VARIANT. DefaultValue is what the call returns
        /// instead of raising an error, according to the member's name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809524)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object InvokeErrorDefault([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Object, [In, MarshalAs(UnmanagedType.Struct)] object Name, [In] InvokeCallEnum CallType, [In, MarshalAs(UnmanagedType.Struct)] object DefaultValue, [In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] Args);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809525)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object Invoke([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Object, [In, MarshalAs(UnmanagedType.Struct)] object Name, [In] InvokeCallEnum CallType, [In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] Args);
        /// <summary>
        /// Repaint defaults to true. Turning redraw off and not turning it back on leaves the
        /// window unpainted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809526)]
        public extern virtual void SetWindowRedraw([In] int hWnd, [In] bool Value, [In] bool Repaint = true);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809527)]
        public extern virtual bool SafeValueBool([In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// Despite the void-style summary, this returns an int status.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809528)]
        /// <summary>
        /// Enables or disables the form close button (control buttons area).
        /// </summary>
        /// <param name="hWnd">The window (form) handle hwnd</param>
        /// <param name="Enable">Specifies if the close button should be enabled or not.</param>
        public extern virtual int EnableFormCloseButton([In] int hWnd, [In] bool Enable);
        /// <summary>
        /// Buttons defaults to vbInformation when omitted from C#.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809529)]
        /// <summary>
        /// Displays a message box and returns the selected value by the user
        /// </summary>
        /// <param name="Prompt">Message prompt info message</param>
        /// <param name="Buttons">Buttons to display</param>
        /// <param name="Title">Message box title</param>
        /// <returns>Buttons pressed by the user</returns>
        public extern virtual VbMsgBoxResult ShowMessage([In, MarshalAs(UnmanagedType.BStr)] string Prompt, [In, Optional, DefaultParameterValue(VbMsgBoxStyle.vbInformation)] VbMsgBoxStyle Buttons, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Title);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809530)]
        public extern virtual bool DisplayRegionalSettingsControlPanel([In] WindowsIntlPanelEnum Panel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809531)]
        public extern virtual bool DisplayDesktopControlPanel([In] WindowsDeskPanelEnum Panel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809532)]
        /// <summary>
        /// Tests whether two CProperties objects contain the same properties.
        /// </summary>
        /// <param name="Properties1">CProperties instance to be compared</param>
        /// <param name="Properties2">2nd CProperties instance to be compared</param>
        /// <returns>True if the properties are equal; False otherwise.</returns>
        public extern virtual bool IsPropertiesEqual([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties1, [In, MarshalAs(UnmanagedType.Interface)] CProperties Properties2);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809533)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual Collection SplitList([In, MarshalAs(UnmanagedType.BStr)] string List, [In, MarshalAs(UnmanagedType.BStr)] string Separators);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809534)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string JoinCollection([In, MarshalAs(UnmanagedType.Interface)] Collection CollectionObject, [In, MarshalAs(UnmanagedType.BStr)] string Delimiter = " ");
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809535)]
        [return: MarshalAs(UnmanagedType.Interface)]
        /// <summary>
        /// Merges CProperties collections.
        /// </summary>
        /// <param name="BaseProperties">BaseProperties object</param>
        /// <param name="ToMergeProperties">Properties object to merge into BaseProperties</param>
        public extern virtual CProperties MergeProperties([In, MarshalAs(UnmanagedType.Interface)] CProperties BaseProperties, [In, MarshalAs(UnmanagedType.Interface)] CProperties ToMergeProperties);
        /// <summary>
        /// Value is a single byte, so transparency levels range from 0 to 255.
        /// GetWindowTransparency returns the same range.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809536)]
        public extern virtual void SetWindowTransparency([In] int hWnd, [In] byte Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809537)]
        public extern virtual byte GetWindowTransparency([In] int hWnd);
        /// <summary>
        /// Value is in/out, so the caller's string reference may be replaced. The output must be
        /// reversed with UncompressBase64ToString.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809538)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Compresses and returns the compressed string of a string value
        /// </summary>
        /// <param name="Value">String to compress</param>
        /// <returns>The compressed string</returns>
        public extern virtual string CompressStringToBase64([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809539)]
        [return: MarshalAs(UnmanagedType.BStr)]
        /// <summary>
        /// Uncompresses a string into the original one.
        /// </summary>
        /// <param name="Value">Compressed string</param>
        /// <returns>A new string uncompressed from the source</returns>
        public extern virtual string UncompressBase64ToString([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Value);
        public virtual extern global::LormeVio.IProgress ProgressObject { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
