/*
 * Gives .NET code typed access to an existing COM utility object through a dual interface, which
 * callers can bind early or late. The file holds no logic and keeps no state. Each member fixes
 * three things: its dispatch id, its vtable slot (by declaration order) and how each argument and
 * result crosses between managed types and COM types such as BSTR, VARIANT, SAFEARRAY, CY and
 * DATE. Parameters marked Optional let C# callers drop trailing arguments. Where
 * DefaultParameterValue is given, that value is passed in their place.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio
{
    /// <summary>
    /// ComImport with this Guid binds the interface to an existing COM interface id, so the Guid
    /// must match the COM type exactly or casting a COM object to it fails. FDual exposes the
    /// members through both vtable slots and IDispatch. The declaration order below must therefore
    /// match the COM vtable: inserting, removing or reordering a member shifts every later slot,
    /// and early-bound calls land on the wrong method. FNonExtensible declares that no members are
    /// added at run time.
    /// </summary>
    [ComImport, Guid("BFD3C569-068E-45BC-93F2-5A37234E3289"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CUtils
    {
        /// <summary>
        /// Dispatch ids here are not contiguous, so each must keep its exact value. Late-bound
        /// calls go by these numbers, and a changed id reaches another member or fails. Object is
        /// passed by reference as IDispatch, so the caller's variable reflects whatever reference
        /// the callee leaves in it.
        /// </summary>
        [DispId(1610809354)]
        bool MemberExists([MarshalAs(UnmanagedType.IDispatch)] ref object Object, string Member);
        /// <summary>
        /// A C# caller that omits Delimiter passes "|", and one that omits RemoveDuplicates passes
        /// false. Delimiter is forced to BSTR, so the default crosses as an ordinary COM string.
        /// </summary>
        [DispId(1610809355)]
        string MergeLists(string List1, string List2, [Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("|")] string Delimiter, [Optional, DefaultParameterValue(false)] bool RemoveDuplicates);
        /// <summary>
        /// TrimSymbols is Optional with no stated default, so a C# caller that omits it passes
        /// default(bool), which is false.
        /// </summary>
        [DispId(1610809356)]
        string CreateGUID([Optional] bool TrimSymbols);
        /// <summary>
        /// FileName is ref, so it can carry a starting name in and a chosen name back out. Files is
        /// an optional ref reference type with no default, so omitting it passes null. On a
        /// ComImport interface, C# also lets callers leave out the ref keyword; the compiler then
        /// passes a temporary and the result is dropped.
        /// </summary>
        [DispId(1610809357)]
        bool ShowOpen(int OwnerHwnd, ref string FileName, string InitDir, string DefaultExt, string Filter, string Title, [Optional, DefaultParameterValue(false)] bool SaveDialog, [Optional, DefaultParameterValue(false)] bool AllowMultiSelect, [Optional] ref VBA.Collection Files);
        /// <summary>
        /// Takes the same parameters as ShowOpen plus a trailing CreateFolder that defaults to
        /// true. Because CreateFolder comes last, argument lists written for ShowOpen keep their
        /// meaning here.
        /// </summary>
        [DispId(1610809358)]
        bool ShowOpenEx(int OwnerHwnd, ref string FileName, string InitDir, string DefaultExt, string Filter, string Title, [Optional, DefaultParameterValue(false)] bool SaveDialog, [Optional, DefaultParameterValue(false)] bool AllowMultiSelect, [Optional] ref VBA.Collection Files, [Optional, DefaultParameterValue(true)] bool CreateFolder);
        [DispId(1610809359)]
        string SelectAFile(int OwnerHwnd, string InitDir, string DefaultExt, string Filter, string Title);
        /// <summary>
        /// The string array crosses as a SAFEARRAY of BSTR and comes back by reference, so the
        /// caller's array variable holds whatever array the callee returns.
        /// </summary>
        [DispId(1610809360)]
        bool IsStringValueInArray(string Value, ref string[] Values);
        /// <summary>
        /// Value is marshaled as a VARIANT. A managed array arrives as a SAFEARRAY variant, and
        /// null arrives as an empty variant.
        /// </summary>
        [DispId(1610809361)]
        bool IsArrayInitialized([MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// The result is a VARIANT, so the managed value may be any boxed type or null for an empty
        /// variant. Callers should test its type before casting. Delimiter defaults to ";" when
        /// omitted.
        /// </summary>
        [DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetTagParameter(string Tag, string ParameterName, [Optional, DefaultParameterValue(";"), MarshalAs(UnmanagedType.BStr)] string Delimiter);
        /// <summary>
        /// ParamName is an optional ref string with no default: omitting it passes null, and any
        /// name written back is discarded. ReturnFullExpression defaults to false.
        /// </summary>
        [DispId(1610809365)]
        string GetTagParameterPos(string Tag, int Position, [Optional] ref string ParamName, [Optional, DefaultParameterValue(false)] bool ReturnFullExpression, [Optional, DefaultParameterValue(";"), MarshalAs(UnmanagedType.BStr)] string Delimiter);
        /// <summary>
        /// Delimiter comes before AllowRemoveParameter. To pass false for AllowRemoveParameter
        /// alone, use a named argument, for example SetTagParameter(tag, "a", "1",
        /// AllowRemoveParameter: false). Otherwise ";" must be given positionally first.
        /// </summary>
        [DispId(1610809366)]
        string SetTagParameter(string Tag, string ParameterName, string Value, [Optional, DefaultParameterValue(";"), MarshalAs(UnmanagedType.BStr)] string Delimiter, [Optional, DefaultParameterValue(true)] bool AllowRemoveParameter);
        [DispId(1610809367)]
        string ReplaceTagParameter(string Tag, string ParameterName, string NewValue, [Optional, DefaultParameterValue(";"), MarshalAs(UnmanagedType.BStr)] string Delimiter);
        [DispId(1610809368)]
        string BrowseForFolder(int hwndOwner, string Title);
        /// <summary>
        /// Unlike BrowseForFolder, this form returns a bool and hands the folder back through the
        /// ref Folder argument. That lets a caller tell the outcome apart from the text itself.
        /// </summary>
        [DispId(1610809369)]
        bool BrowseForFolderEx(int hwndOwner, string Title, ref string Folder);
        /// <summary>
        /// The returned object is marshaled as IDispatch, so it can be used late-bound or cast to a
        /// COM interface it implements.
        /// </summary>
        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object ObjectFromPtr(int PointerAddr);
        /// <summary>
        /// Both this member and ClearWeakRef take the object as a ref IDispatch, so each can alter
        /// the caller's variable.
        /// </summary>
        [DispId(1610809371)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetWeakRef([MarshalAs(UnmanagedType.IDispatch)] ref object Obj);
        [DispId(1610809372)]
        void ClearWeakRef([MarshalAs(UnmanagedType.IDispatch)] ref object Obj);
        [DispId(1610809373)]
        void WriteMiniDump(string FileName);
        [DispId(1610809374)]
        void ThinBorder(int Handle, bool Value);
        [DispId(1610809375)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object ControlObject([MarshalAs(UnmanagedType.IDispatch)] object Control);
        [DispId(1610809376)]
        void SetEnabledSSTab([MarshalAs(UnmanagedType.IDispatch)] object Controls);
        /// <summary>
        /// Returns a 16-bit short (COM I2). CheckBoxValue2Bool takes the same width, so values pass
        /// between the two without widening.
        /// </summary>
        [DispId(1610809377)]
        short Bool2CheckBoxValue(bool Value);
        [DispId(1610809378)]
        bool CheckBoxValue2Bool(short Value);
        [DispId(1610809379)]
        bool IsAlphaNumOnly(string Value);
        [DispId(1610809380)]
        void PlaySndExclamation();
        [DispId(1610809381)]
        bool PlaySnd(string FileName, [Optional, DefaultParameterValue(true)] bool PlayExclamationWhenSndNotFound);
        /// <summary>
        /// The picture crosses as a COM interface pointer. The byte array result is a SAFEARRAY of
        /// unsigned bytes, the same form LoadPictureFromStream accepts by reference.
        /// </summary>
        [DispId(1610809382)]
        byte[] SavePictureToStream([MarshalAs(UnmanagedType.Interface)] ref StdPicture Picture);
        [DispId(1610809383)]
        StdPicture LoadPictureFromStream(ref byte[] Data);
        /// <summary>
        /// Title and Default carry string defaults forced to BSTR, so a call with only Prompt is
        /// valid from C#.
        /// </summary>
        [DispId(1610809384)]
        string ShowInputBox(string Prompt, [Optional, DefaultParameterValue("Tordezo Enterprise"), MarshalAs(UnmanagedType.BStr)] string Title, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Default);
        /// <summary>
        /// Cancel is an optional ref bool with no default: omitting it passes a false temporary,
        /// and the caller cannot read the outcome. To learn whether the prompt was cancelled, pass
        /// a variable.
        /// </summary>
        [DispId(1610809385)]
        string ShowInputBoxEx(string Prompt, [Optional, DefaultParameterValue("Tordezo Enterprise"), MarshalAs(UnmanagedType.BStr)] string Title, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Default, [Optional, DefaultParameterValue(true)] bool CanCancel, [Optional] ref bool Cancel);
        /// <summary>
        /// The result is a COM CY: a 64-bit integer scaled by 10,000. It holds four decimal places
        /// at most within roughly ±922 trillion, and converts to a managed decimal, so 12.5 arrives
        /// as 12.5m.
        /// </summary>
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal ShowInputBoxNumber(string Prompt, [Optional, DefaultParameterValue("Tordezo Enterprise"), MarshalAs(UnmanagedType.BStr)] string Title, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Default, [Optional, DefaultParameterValue(true)] bool CanCancel, [Optional] ref bool Cancel);
        /// <summary>
        /// The DateTime result travels as an OLE DATE. DateValue is an optional object with no
        /// default, so omitting it passes Type.Missing. Type.Missing marshals as a VARIANT holding
        /// the COM "parameter not found" error.
        /// </summary>
        [DispId(1610809387)]
        DateTime ShowDatePicker(string Title, [Optional, MarshalAs(UnmanagedType.Struct)] object DateValue);
        /// <summary>
        /// DateValue is a ref VARIANT, so it supplies the starting date and receives the picked
        /// value. The bool result reports the outcome separately. AllowClose defaults to true.
        /// </summary>
        [DispId(1610809388)]
        bool ShowDatePickerEx(string Title, [Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [Optional, DefaultParameterValue(true)] bool AllowClose);
        [DispId(1610809389)]
        bool ShowDateTimePicker(string Title, string TimeText, string CloseText, [Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [Optional, DefaultParameterValue(true)] bool AllowClose);
        /// <summary>
        /// XPos and YPos are optional ints with no default, so omitting them passes 0 for both.
        /// </summary>
        [DispId(1610809390)]
        DateTime ShowDatePickerPos(string Title, [Optional, MarshalAs(UnmanagedType.Struct)] object DateValue, [Optional] int XPos, [Optional] int YPos);
        [DispId(1610809391)]
        bool ShowDatePickerExPos(string Title, [Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [Optional, DefaultParameterValue(true)] bool AllowClose, [Optional] int XPos, [Optional] int YPos);
        /// <summary>
        /// Combines ShowDateTimePicker's parameters with the XPos and YPos pair. Both numbers
        /// default to 0 when omitted.
        /// </summary>
        [DispId(1610809392)]
        bool ShowDateTimePickerPos(string Title, string TimeText, string CloseText, [Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [Optional, DefaultParameterValue(true)] bool AllowClose, [Optional] int XPos, [Optional] int YPos);
        /// <summary>
        /// ShowBorder is a ref bool with a default of true. Omitting it passes a true temporary
        /// whose returned value is lost. ShowTime defaults to false and PositionHwnd to 0. The
        /// result is a VARIANT rather than a DateTime or bool, so its runtime type must be checked.
        /// </summary>
        [DispId(1610809393)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ShowDateTimePickerEx2(string Title, string TimeText, string CloseText, [Optional, MarshalAs(UnmanagedType.Struct)] ref object DateValue, [Optional, DefaultParameterValue(true)] bool AllowClose, [Optional] int XPos, [Optional] int YPos, [Optional, DefaultParameterValue(true)] ref bool ShowBorder, [Optional, DefaultParameterValue(false)] bool ShowTime, [Optional, DefaultParameterValue(0)] int PositionHwnd);
        [DispId(1610809394)]
        string GetFileText(string FileName);
        /// <summary>
        /// Decrypt defaults to false. CreateCompressedFile's Encrypt flag has the same default, so
        /// both members agree when neither flag is given.
        /// </summary>
        [DispId(1610809395)]
        string GetCompressedFileText(string FileName, [Optional, DefaultParameterValue(false)] bool Decrypt);
        [DispId(1610809396)]
        void CreateTextFile(string FileName, string Value);
        [DispId(1610809397)]
        void CreateCompressedFile(string FileName, string Data, [Optional, DefaultParameterValue(false)] bool Encrypt);
        [DispId(1610809398)]
        bool FileExists(string FileName);
        [DispId(1610809399)]
        bool FileIsReadOnly(string FileName);
        [DispId(1610809400)]
        bool FolderExists(string FolderName);
        [DispId(1610809401)]
        int GetFolderFilesCount(string Folder);
        [DispId(1610809402)]
        bool CreateFolder(string Path);
        [DispId(1610809403)]
        string GetFolderName(string FileName);
        [DispId(1610809404)]
        string GetFileName(string FileName);
        [DispId(1610809405)]
        string GetFileExtension(string FileName);
        /// <summary>
        /// The size comes back as a VARIANT rather than a fixed numeric type. Callers should
        /// convert it, for example with Convert.ToInt64, instead of casting to one type.
        /// </summary>
        [DispId(1610809406)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetFileSize(string FileName);
        [DispId(1610809407)]
        byte[] GetFileData(string FileName);
        [DispId(1610809408)]
        bool DeleteFile(string FileName);
        [DispId(1610809409)]
        bool RenameFile(string FileName, string NewName);
        [DispId(1610809410)]
        bool RenameFolder(string FolderName, string NewName);
        [DispId(1610809411)]
        bool CopyFile(string FileName, string Destination, [Optional, DefaultParameterValue(true)] bool OverWrite);
        [DispId(1610809412)]
        bool CopyFolder(string FolderName, string Destination, [Optional, DefaultParameterValue(true)] bool OverWriteFiles);
        [DispId(1610809413)]
        bool DeleteFolder(string Path, [Optional, DefaultParameterValue(true)] bool Force);
        /// <summary>
        /// Create defaults to false when omitted. The folder is chosen by the ShellSpecialFolder
        /// enum value.
        /// </summary>
        [DispId(1610809414)]
        string GetFolderPath(ShellSpecialFolder Folder, [Optional, DefaultParameterValue(false)] bool Create);
        [DispId(1610809415)]
        string AppendPath(string Path, string More);
        /// <summary>
        /// Values crosses as a SAFEARRAY of VARIANT, and each element is boxed. For example, new
        /// object[] { "a", "b" } sends two BSTR variants, and the array is passed back by
        /// reference.
        /// </summary>
        [DispId(1610809416)]
        string CombinePath([MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Values);
        [DispId(1610809417)]
        bool HasReadWriteAccessToFolder(string strFolder);
        [DispId(1610809418)]
        string StripPathRoot(string Path);
        [DispId(1610809419)]
        string GetUniqueFileName(string FileName);
        [DispId(1610809420)]
        string GetUniqueFolderName(string FolderName);
        [DispId(1610809421)]
        void ListViewAutoSizeCol(int hWnd, int Column);
        /// <summary>
        /// The coordinates are floats. Item and SubItem are optional ref ints, so omitting them
        /// passes 0 temporaries and any hit position written back is discarded.
        /// </summary>
        [DispId(1610809422)]
        bool ListViewHitTest(float x, float Y, [MarshalAs(UnmanagedType.IDispatch)] ref object ListViewControl, [Optional] ref int Item, [Optional] ref int SubItem);
        [DispId(1610809423)]
        bool FindString(string String1, string String2);
        /// <summary>
        /// DateValue is a VARIANT, so it may hold a DateTime or another value the callee accepts.
        /// UseTime defaults to false.
        /// </summary>
        [DispId(1610809424)]
        string FormatISODate([MarshalAs(UnmanagedType.Struct)] object DateValue, [Optional, DefaultParameterValue(false)] bool UseTime);
        [DispId(1610809425)]
        string FormatDecimal([MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// The result has no MarshalAs attribute. An object return on a COM interface is marshaled
        /// as a VARIANT by default, so its managed type depends on what the callee yields.
        /// </summary>
        [DispId(1610809426)]
        object Evaluate(string Value);
        [DispId(1610809427)]
        string ConvertRTF2Text(string Value);
        [DispId(1610809428)]
        string ConvertText2RTF(string Value, [Optional, DefaultParameterValue(false)] bool IgnoreRTFSource);
        [DispId(1610809429)]
        string AppendText2RTF(string TextRTF, string TextToAppend, [Optional, MarshalAs(UnmanagedType.BStr)] string SeparatorText);
        [DispId(1610809430)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetRichTextControlInstance();
        [DispId(1610809433)]
        string GetCurrentUserSerialNumber();
        [DispId(1610809435)]
        void WriteToWindowsEventLog(string Source, string Text, EventLogTypeEnum LogType, int EventID);
        [DispId(1610809436)]
        void WriteToLog(string Source, string Text, [Optional, DefaultParameterValue(false)] bool ResetFile);
        /// <summary>
        /// RaiseError defaults to false. LogAndRaiseOriginalError takes the same four leading
        /// arguments but has no such flag.
        /// </summary>
        [DispId(1610809437)]
        void LogError(int Number, string Source, string Description, int Line, [Optional, DefaultParameterValue(false)] bool RaiseError);
        [DispId(1610809438)]
        void LogAndRaiseOriginalError(int Number, string Source, string Description, int Line);
        [DispId(1610809439)]
        string GetTempFolderPath();
        [DispId(1610809440)]
        string GetTempFileNameForDirectory(string strTempFolderPath);
        [DispId(1610809441)]
        string GetTempFileName();
        /// <summary>
        /// IndexWhenNotFound defaults to -1 when omitted. ComboControl is passed by reference as
        /// IDispatch.
        /// </summary>
        [DispId(1610809442)]
        void SetComboValue(int ItemData, [MarshalAs(UnmanagedType.IDispatch)] ref object ComboControl, [Optional, DefaultParameterValue(-1)] int IndexWhenNotFound);
        /// <summary>
        /// ShowMode defaults to Win.ESW.SW_SHOWNORMAL and Wait to false. Arguments and Directory
        /// default to BSTR strings, so a call needs only hWnd, Verb and File.
        /// </summary>
        [DispId(1610809443)]
        void ShellExec(int hWnd, ShellVerbEnum Verb, string File, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Arguments, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Directory, [Optional, DefaultParameterValue(Win.ESW.SW_SHOWNORMAL)] Win.ESW ShowMode, [Optional, DefaultParameterValue(false)] bool Wait);
        /// <summary>
        /// Takes the same parameters and defaults as ShellExec, but returns an int instead of void.
        /// </summary>
        [DispId(1610809444)]
        int ShellExecForAdmin(int hWnd, ShellVerbEnum Verb, string File, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Arguments, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Directory, [Optional, DefaultParameterValue(Win.ESW.SW_SHOWNORMAL)] Win.ESW ShowMode, [Optional, DefaultParameterValue(false)] bool Wait);
        [DispId(1610809445)]
        string RemoveLastLine(string Value);
        /// <summary>
        /// Char is an int, not a char. A C# char argument converts to its code implicitly, so
        /// CountChar(s, ',') passes 44.
        /// </summary>
        [DispId(1610809446)]
        int CountChar(string Value, int Char);
        [DispId(1610809447)]
        byte[] CompressString(string Value);
        /// <summary>
        /// The compressed input is a ref byte array, so the caller's array variable may come back
        /// changed. CompressData and UncompressData take their input the same way.
        /// </summary>
        [DispId(1610809448)]
        string UncompressDataToString(ref byte[] Data);
        [DispId(1610809449)]
        byte[] CompressData(ref byte[] Data);
        [DispId(1610809450)]
        byte[] UncompressData(ref byte[] Data);
        [DispId(1610809451)]
        bool IsGUID(string Value);
        [DispId(1610809452)]
        bool DisplayWaitProgress(int Interval, string Caption, string Title, [Optional, DefaultParameterValue(true)] bool CanCancel, [Optional, DefaultParameterValue("")] string CancelWarningMessage);
        [DispId(1610809453)]
        bool IsInCollection(string Key, ref VBA.Collection Col);
        /// <summary>
        /// Unlike its neighbours, Col is passed by value here. Item is a VARIANT, so it may hold
        /// any boxed value.
        /// </summary>
        [DispId(1610809454)]
        int IndexOf([MarshalAs(UnmanagedType.Struct)] object Item, VBA.Collection Col);
        [DispId(1610809455)]
        string GetCollectionString(string Key, ref VBA.Collection Col);
        [DispId(1610809456)]
        bool CompareByteArray(ref byte[] Value1, ref byte[] Value2);
        [DispId(1610809457)]
        string FormatSID(ref byte[] Sid);
        [DispId(1610809458)]
        byte[] SID2ByteArray(string Sid);
        [DispId(1610809459)]
        string StripNulls(string Value);
        [DispId(1610809460)]
        string StripWin32ShellInvalidChars(string Value);
        [DispId(1610809461)]
        int GetUserPlatform();
        [DispId(1610809462)]
        string GetMachineName();
        [DispId(1610809463)]
        string GetCurrentUserName();
        [DispId(1610809464)]
        CTimeZones GetTimeZoneList();
        [DispId(1610809466)]
        bool SetScriptDebuggerEnabled(bool Value);
        [DispId(1610809467)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateDotNetObject(string AssemblyFile, string TypeName);
        [DispId(1610809468)]
        void SplitProgIdString(string ProgIdString, ref string FileName, ref string ProgId);
        [DispId(1610809469)]
        int CompareVersions(string Version1, string Version2);
        [DispId(1610809470)]
        string GetObjectProgID([MarshalAs(UnmanagedType.IDispatch)] ref object Obj);
        [DispId(1610809471)]
        int SendStringMessage(int SenderHwnd, int SendToHwnd, string Value);
        [DispId(1610809472)]
        void MakeFocusRectVisible(int ControlHwnd);
        [DispId(1610809473)]
        int MakeLong(int LoWord, int HiWord);
        /// <summary>
        /// LoWord and HiWord return a signed 16-bit short. A word with its top bit set reads as
        /// negative, so 0xFFFF comes back as -1; mask with 0xFFFF to recover 65535.
        /// </summary>
        [DispId(1610809474)]
        short LoWord(ref int DWord);
        [DispId(1610809475)]
        short HiWord(ref int DWord);
        [DispId(1610809476)]
        string GetLongName(string ShortName);
        [DispId(1610809477)]
        [return: ComAliasName("stdole.OLE_COLOR")]
        uint SelectColor([Optional, ComAliasName("stdole.OLE_COLOR")] uint InitialColor, [Optional, DefaultParameterValue(0)] int OwnerHwnd, [Optional] ref bool Cancel);
        [DispId(1610809479)]
        int GetLastCharPosFromString(string Value, string Char);
        [DispId(1610809480)]
        string GetCheckSum(string Text);
        /// <summary>
        /// Quality defaults to 80. Destination is a ref object marshaled as a VARIANT.
        /// </summary>
        [DispId(1610809481)]
        bool SaveJPG(StdPicture Pic, ref object Destination, [Optional, DefaultParameterValue(80)] int Quality);
        [DispId(1610809482)]
        bool SaveJPGToFile(StdPicture Pic, ref string DestinationFile, [Optional, DefaultParameterValue(80)] int Quality);
        [DispId(1610809483)]
        bool LoadJPG(object Data, ref StdPicture Destination);
        [DispId(1610809484)]
        StdPicture LoadJPGDirect(object Data);
        [DispId(1610809485)]
        StdPicture GetPictureFromURL(string URL);
        [DispId(1610809486)]
        string GetText(int hWnd);
        [DispId(1610809487)]
        void SetText(int hWnd, string Value);
        /// <summary>
        /// The result is an int array, which crosses as a SAFEARRAY of 32-bit integers. The input
        /// is a ref SAFEARRAY of VARIANT.
        /// </summary>
        [DispId(1610809488)]
        int[] BuildLongArray([MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Values);
        [DispId(1610809489)]
        bool IsWindowEnabled(int hWnd);
        [DispId(1610809490)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object RebootSystem();
        /// <summary>
        /// Value is converted to a COM CY. Digits past the fourth decimal place cannot be
        /// represented, and values outside the CY range cannot be converted.
        /// </summary>
        [DispId(1610809491)]
        string FormatCurrency([MarshalAs(UnmanagedType.Currency)] decimal Value);
        [DispId(1610809492)]
        string FormatNumber([MarshalAs(UnmanagedType.Struct)] object Value);
        [DispId(1610809494)]
        short DecimalsCount(object Expression);
        [DispId(1610809495)]
        void OpenExcel(string FileName);
        [DispId(1610809496)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal ValCurrency(string Expression);
        [DispId(1610809497)]
        double ValDouble(string Expression);
        [DispId(1610809498)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ValDecimal(string Expression);
        [DispId(1610809499)]
        string ValString(string Expression);
        [DispId(1610809500)]
        void AutoSizeDropDownList(int hWnd);
        /// <summary>
        /// localTime is an optional VARIANT. Omitting it passes Type.Missing, whereas
        /// ConvertGMTToLocalTime requires a DateTime.
        /// </summary>
        [DispId(1610809501)]
        DateTime ConvertLocalTimeFromGMT(int GMT, [Optional, MarshalAs(UnmanagedType.Struct)] object localTime);
        [DispId(1610809503)]
        DateTime ConvertLocalTimeToGMT([Optional, MarshalAs(UnmanagedType.Struct)] object localTime);
        [DispId(1610809504)]
        DateTime ConvertGMTToLocalTime(DateTime GMT);
        [DispId(1610809506)]
        bool ValidateFileName(string FileName);
        [DispId(1610809507)]
        int GetCpuSpeed([Optional, DefaultParameterValue(0)] int cLocks);
        [DispId(1610809508)]
        string CompactPath(string Path, int MaxLenght);
        [DispId(1610809509)]
        bool IsInArray([MarshalAs(UnmanagedType.Struct)] object Value, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Values);
        /// <summary>
        /// EndOfLineCharacter defaults to " - " when omitted.
        /// </summary>
        [DispId(1610809510)]
        string ConvertMultiToSingleLine(string SourceText, [Optional, DefaultParameterValue(" - "), MarshalAs(UnmanagedType.BStr)] string EndOfLineCharacter);
        [DispId(1610809511)]
        bool IsValidIPAddress(string IPAddress);
        [DispId(1610809512)]
        bool IsValidEmailAddress(string EmailAddress);
        [DispId(1610809513)]
        bool IsOSPriorVista();
        [DispId(1610809514)]
        void RepaintWindow([MarshalAs(UnmanagedType.IDispatch)] ref object objThis, [Optional, DefaultParameterValue(true)] bool bClientAreaOnly);
        [DispId(1610809515)]
        string UrlEscape(string Value);
        [DispId(1610809516)]
        string UrlUnescape(string Value);
        [DispId(1610809517)]
        int VersionComp(string Version1, string Version2);
        [DispId(1610809518)]
        string GetRootURL_dotCOM();
        [DispId(1610809519)]
        string GetRootURL_dotCA();
        [DispId(1610809520)]
        string GetRootURLSecured_dotCA();
        [DispId(1610809521)]
        string GetRootURLSecured_dotCOM();
        [DispId(1610809522)]
        void DrawTransparent(int DestDC, int DestX, int DestY, int Width, int Height, int SrcDC, int SrcX, int SrcY, [ComAliasName("stdole.OLE_COLOR")] uint TransColor);
        [DispId(1610809523)]
        void OutputDebugString(string Value);
        [DispId(1610809524)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object InvokeErrorDefault([MarshalAs(UnmanagedType.IDispatch)] ref object Object, [MarshalAs(UnmanagedType.Struct)] object Name, InvokeCallEnum CallType, [MarshalAs(UnmanagedType.Struct)] object DefaultValue, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Args);
        [DispId(1610809525)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Invoke([MarshalAs(UnmanagedType.IDispatch)] ref object Object, [MarshalAs(UnmanagedType.Struct)] object Name, InvokeCallEnum CallType, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Args);
        [DispId(1610809526)]
        void SetWindowRedraw(int hWnd, bool Value, [Optional, DefaultParameterValue(true)] bool Repaint);
        [DispId(1610809527)]
        bool SafeValueBool([MarshalAs(UnmanagedType.Struct)] object Value);
        [DispId(1610809528)]
        int EnableFormCloseButton(int hWnd, bool Enable);
        /// <summary>
        /// Buttons defaults to VBA.VbMsgBoxStyle.vbInformation. Title is Optional with no default,
        /// so omitting it passes null.
        /// </summary>
        [DispId(1610809529)]
        VBA.VbMsgBoxResult ShowMessage(string Prompt, [Optional, DefaultParameterValue(VBA.VbMsgBoxStyle.vbInformation)] VBA.VbMsgBoxStyle Buttons, [Optional, MarshalAs(UnmanagedType.BStr)] string Title);
        [DispId(1610809530)]
        bool DisplayRegionalSettingsControlPanel(WindowsIntlPanelEnum Panel);
        [DispId(1610809531)]
        bool DisplayDesktopControlPanel(WindowsDeskPanelEnum Panel);
        /// <summary>
        /// Both sets cross as COM interface pointers rather than IDispatch. MergeProperties below
        /// passes and returns them the same way.
        /// </summary>
        [DispId(1610809532)]
        bool IsPropertiesEqual([MarshalAs(UnmanagedType.Interface)] CProperties Properties1, [MarshalAs(UnmanagedType.Interface)] CProperties Properties2);
        [DispId(1610809533)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VBA.Collection SplitList(string List, string Separators);
        [DispId(1610809534)]
        string JoinCollection([MarshalAs(UnmanagedType.Interface)] VBA.Collection CollectionObject, [Optional, DefaultParameterValue(" "), MarshalAs(UnmanagedType.BStr)] string Delimiter);
        [DispId(1610809535)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CProperties MergeProperties([MarshalAs(UnmanagedType.Interface)] CProperties BaseProperties, [MarshalAs(UnmanagedType.Interface)] CProperties ToMergeProperties);
        /// <summary>
        /// Value is a byte, so the setting is limited to 0 through 255. GetWindowTransparency
        /// reports it in the same range.
        /// </summary>
        [DispId(1610809536)]
        void SetWindowTransparency(int hWnd, byte Value);
        [DispId(1610809537)]
        byte GetWindowTransparency(int hWnd);
        /// <summary>
        /// Value is a ref string, so the caller's variable may come back changed.
        /// UncompressBase64ToString takes its input the same way.
        /// </summary>
        [DispId(1610809538)]
        string CompressStringToBase64(ref string Value);
        [DispId(1610809539)]
        string UncompressBase64ToString(ref string Value);
        /// <summary>
        /// The property carries no DispId attribute. Being last, its getter takes the final vtable
        /// slot, so new members must not be placed before it unless the COM vtable matches.
        /// </summary>
        global::LormeVio.IProgress ProgressObject { get; }
    }
}
