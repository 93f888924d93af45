// Framework stand-in: LormeVio.CUtils, the general utilities of the suite's core: tag lists
// ("Name=Value;…") and starting files or programs.
using System;
using System.Collections.Generic;
using System.Diagnostics;

namespace LormeVio
{
    public class CUtilsClass : CUtils
    {
        /// <summary>
        /// Sets the parameter of a "Name=Value" list, matching the name without regard to case:
        /// replaced where it is, else added at the end. An empty value removes it when
        /// AllowRemoveParameter is set. E.g. ("Provider=X;Data Source=Y", "Provider", "") gives
        /// "Data Source=Y".
        /// </summary>
        public string SetTagParameter(string Tag, string ParameterName, string Value, string Delimiter = ";", bool AllowRemoveParameter = false)
        {
            var parts = new List<string>();
            bool found = false;
            foreach (string part in (Tag ?? "").Split(new[] { Delimiter }, StringSplitOptions.RemoveEmptyEntries))
            {
                int equal = part.IndexOf('=');
                string name = (equal < 0 ? part : part.Substring(0, equal)).Trim();
                if (!string.Equals(name, ParameterName, StringComparison.OrdinalIgnoreCase))
                {
                    parts.Add(part);
                    continue;
                }
                found = true;
                if (!(AllowRemoveParameter && string.IsNullOrEmpty(Value)))
                    parts.Add(name + "=" + Value);
            }
            if (!found && !(AllowRemoveParameter && string.IsNullOrEmpty(Value)))
                parts.Add(ParameterName + "=" + Value);
            return string.Join(Delimiter, parts.ToArray());
        }

        /// <summary>Opens the file (or starts the program) with the arguments, waiting for it if asked.</summary>
        public void ShellExec(int hWnd, ShellVerbEnum Verb, string File, string Arguments = "", string Directory = "", Win.ESW ShowMode = default(Win.ESW), bool Wait = false)
        {
            var info = new ProcessStartInfo(File, Arguments ?? "") { UseShellExecute = true };
            if (!string.IsNullOrEmpty(Directory))
                info.WorkingDirectory = Directory;
            using (Process process = Process.Start(info))
                if (Wait && process != null)
                    process.WaitForExit();
        }

        /// <summary>A new progress window (Display runs an action under it).</summary>
        public IProgress ProgressObject { get { return new Tordezo.Stubs.Framework.CProgressClass(); } }

        /// <summary>The text of an RTF value; a value that is not RTF is its own text.</summary>
        public string ConvertRTF2Text(string Value)
        {
            if (Value == null || !Value.TrimStart().StartsWith("{\\rtf"))
                return Value;
            using (var box = new System.Windows.Forms.RichTextBox { Rtf = Value })
                return box.Text;
        }

        public bool FolderExists(string FolderName)
        {
            return System.IO.Directory.Exists(FolderName);
        }

        public string GetCurrentUserName()
        {
            return Environment.UserName;
        }

        /// <summary>The key the compressed files of the framework are encrypted with.</summary>
        const string FileCryptKey = "{FILE-CRYPT-KEY-PLACEHOLDER}";

        /// <summary>
        /// Writes the text as a compressed file: its UTF-16 bytes deflated, the text first
        /// encrypted (NorriTo.CEncrypt) when Encrypt is set.
        /// </summary>
        public void CreateCompressedFile(string FileName, string Data, bool Encrypt)
        {
            string text = Encrypt ? new NorriTo.CEncryptClass().EncryptData(Data, FileCryptKey, false, true) : Data ?? "";
            byte[] bytes = System.Text.Encoding.Unicode.GetBytes(text);
            using (var file = System.IO.File.Create(FileName))
            using (var deflate = new System.IO.Compression.DeflateStream(file, System.IO.Compression.CompressionMode.Compress))
                deflate.Write(bytes, 0, bytes.Length);
        }

        /// <summary>The text of a file that CreateCompressedFile wrote, decrypted when Decrypt is set.</summary>
        public string GetCompressedFileText(string FileName, bool Decrypt)
        {
            byte[] data = System.IO.File.ReadAllBytes(FileName);
            string text;
            try
            {
                text = System.Text.Encoding.Unicode.GetString(UncompressData(ref data));
            }
            catch (System.IO.IOException)
            {
                // A file that is not compressed is read as it is.
                return System.IO.File.ReadAllText(FileName);
            }
            return Decrypt ? new NorriTo.CEncryptClass().DecryptData(text, FileCryptKey, false, true) : text;
        }

        /// <summary>The bytes of deflated data.</summary>
        public byte[] UncompressData(ref byte[] Data)
        {
            using (var input = new System.IO.MemoryStream(Data))
            using (var inflate = new System.IO.Compression.DeflateStream(input, System.IO.Compression.CompressionMode.Decompress))
            using (var output = new System.IO.MemoryStream())
            {
                inflate.CopyTo(output);
                return output.ToArray();
            }
        }

        /// <summary>Creates the folder and the folders above it that are missing; True when it exists after.</summary>
        public bool CreateFolder(string Path)
        {
            System.IO.Directory.CreateDirectory(Path);
            return System.IO.Directory.Exists(Path);
        }

        /// <summary>The number as ValDouble reads it: the locale's decimal separator made a point.</summary>
        public string ValString(string Expression)
        {
            return (Expression ?? "").Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".");
        }

        /// <summary>The number written with a point for decimals (as ValString gives it); 0 when it is none.</summary>
        public double ValDouble(string Expression)
        {
            double value;
            return double.TryParse(Expression, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out value) ? value : 0;
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::LormeVio._CUtils.MemberExists(ref global::System.Object Object, global::System.String Member) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.MergeLists(global::System.String List1, global::System.String List2, global::System.String Delimiter, global::System.Boolean RemoveDuplicates) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.CreateGUID(global::System.Boolean TrimSymbols) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ShowOpen(global::System.Int32 OwnerHwnd, ref global::System.String FileName, global::System.String InitDir, global::System.String DefaultExt, global::System.String Filter, global::System.String Title, global::System.Boolean SaveDialog, global::System.Boolean AllowMultiSelect, ref global::VBA.Collection Files) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ShowOpenEx(global::System.Int32 OwnerHwnd, ref global::System.String FileName, global::System.String InitDir, global::System.String DefaultExt, global::System.String Filter, global::System.String Title, global::System.Boolean SaveDialog, global::System.Boolean AllowMultiSelect, ref global::VBA.Collection Files, global::System.Boolean CreateFolder) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.SelectAFile(global::System.Int32 OwnerHwnd, global::System.String InitDir, global::System.String DefaultExt, global::System.String Filter, global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsStringValueInArray(global::System.String Value, ref global::System.String[] Values) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsArrayInitialized(global::System.Object Value) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.GetTagParameter(global::System.String Tag, global::System.String ParameterName, global::System.String Delimiter) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetTagParameterPos(global::System.String Tag, global::System.Int32 Position, ref global::System.String ParamName, global::System.Boolean ReturnFullExpression, global::System.String Delimiter) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.ReplaceTagParameter(global::System.String Tag, global::System.String ParameterName, global::System.String NewValue, global::System.String Delimiter) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.BrowseForFolder(global::System.Int32 hwndOwner, global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.BrowseForFolderEx(global::System.Int32 hwndOwner, global::System.String Title, ref global::System.String Folder) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.ObjectFromPtr(global::System.Int32 PointerAddr) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.GetWeakRef(ref global::System.Object Obj) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.ClearWeakRef(ref global::System.Object Obj) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.WriteMiniDump(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.ThinBorder(global::System.Int32 Handle, global::System.Boolean Value) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.ControlObject(global::System.Object Control) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.SetEnabledSSTab(global::System.Object Controls) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::LormeVio._CUtils.Bool2CheckBoxValue(global::System.Boolean Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.CheckBoxValue2Bool(global::System.Int16 Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsAlphaNumOnly(global::System.String Value) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.PlaySndExclamation() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.PlaySnd(global::System.String FileName, global::System.Boolean PlayExclamationWhenSndNotFound) { throw new global::System.NotImplementedException(); }
        global::System.Byte[] global::LormeVio._CUtils.SavePictureToStream(ref global::stdole.StdPicture Picture) { throw new global::System.NotImplementedException(); }
        global::stdole.StdPicture global::LormeVio._CUtils.LoadPictureFromStream(ref global::System.Byte[] Data) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.ShowInputBox(global::System.String Prompt, global::System.String Title, global::System.String Default) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.ShowInputBoxEx(global::System.String Prompt, global::System.String Title, global::System.String Default, global::System.Boolean CanCancel, ref global::System.Boolean Cancel) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::LormeVio._CUtils.ShowInputBoxNumber(global::System.String Prompt, global::System.String Title, global::System.String Default, global::System.Boolean CanCancel, ref global::System.Boolean Cancel) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::LormeVio._CUtils.ShowDatePicker(global::System.String Title, global::System.Object DateValue) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ShowDatePickerEx(global::System.String Title, ref global::System.Object DateValue, global::System.Boolean AllowClose) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ShowDateTimePicker(global::System.String Title, global::System.String TimeText, global::System.String CloseText, ref global::System.Object DateValue, global::System.Boolean AllowClose) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::LormeVio._CUtils.ShowDatePickerPos(global::System.String Title, global::System.Object DateValue, global::System.Int32 XPos, global::System.Int32 YPos) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ShowDatePickerExPos(global::System.String Title, ref global::System.Object DateValue, global::System.Boolean AllowClose, global::System.Int32 XPos, global::System.Int32 YPos) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ShowDateTimePickerPos(global::System.String Title, global::System.String TimeText, global::System.String CloseText, ref global::System.Object DateValue, global::System.Boolean AllowClose, global::System.Int32 XPos, global::System.Int32 YPos) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.ShowDateTimePickerEx2(global::System.String Title, global::System.String TimeText, global::System.String CloseText, ref global::System.Object DateValue, global::System.Boolean AllowClose, global::System.Int32 XPos, global::System.Int32 YPos, ref global::System.Boolean ShowBorder, global::System.Boolean ShowTime, global::System.Int32 PositionHwnd) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetFileText(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.CreateTextFile(global::System.String FileName, global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.FileExists(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.FileIsReadOnly(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.FolderExists(global::System.String FolderName) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.GetFolderFilesCount(global::System.String Folder) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetFolderName(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetFileName(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetFileExtension(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.GetFileSize(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Byte[] global::LormeVio._CUtils.GetFileData(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.DeleteFile(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.RenameFile(global::System.String FileName, global::System.String NewName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.RenameFolder(global::System.String FolderName, global::System.String NewName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.CopyFile(global::System.String FileName, global::System.String Destination, global::System.Boolean OverWrite) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.CopyFolder(global::System.String FolderName, global::System.String Destination, global::System.Boolean OverWriteFiles) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.DeleteFolder(global::System.String Path, global::System.Boolean Force) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetFolderPath(global::LormeVio.ShellSpecialFolder Folder, global::System.Boolean Create) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.AppendPath(global::System.String Path, global::System.String More) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.CombinePath(ref global::System.Object[] Values) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.HasReadWriteAccessToFolder(global::System.String strFolder) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.StripPathRoot(global::System.String Path) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetUniqueFileName(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetUniqueFolderName(global::System.String FolderName) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.ListViewAutoSizeCol(global::System.Int32 hWnd, global::System.Int32 Column) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ListViewHitTest(global::System.Single x, global::System.Single Y, ref global::System.Object ListViewControl, ref global::System.Int32 Item, ref global::System.Int32 SubItem) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.FindString(global::System.String String1, global::System.String String2) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.FormatISODate(global::System.Object DateValue, global::System.Boolean UseTime) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.FormatDecimal(global::System.Object Value) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.Evaluate(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.ConvertText2RTF(global::System.String Value, global::System.Boolean IgnoreRTFSource) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.AppendText2RTF(global::System.String TextRTF, global::System.String TextToAppend, global::System.String SeparatorText) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.GetRichTextControlInstance() { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetCurrentUserSerialNumber() { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.WriteToWindowsEventLog(global::System.String Source, global::System.String Text, global::LormeVio.EventLogTypeEnum LogType, global::System.Int32 EventID) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.WriteToLog(global::System.String Source, global::System.String Text, global::System.Boolean ResetFile) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.LogError(global::System.Int32 Number, global::System.String Source, global::System.String Description, global::System.Int32 Line, global::System.Boolean RaiseError) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.LogAndRaiseOriginalError(global::System.Int32 Number, global::System.String Source, global::System.String Description, global::System.Int32 Line) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetTempFolderPath() { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetTempFileNameForDirectory(global::System.String strTempFolderPath) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetTempFileName() { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.SetComboValue(global::System.Int32 ItemData, ref global::System.Object ComboControl, global::System.Int32 IndexWhenNotFound) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.ShellExecForAdmin(global::System.Int32 hWnd, global::LormeVio.ShellVerbEnum Verb, global::System.String File, global::System.String Arguments, global::System.String Directory, global::Win.ESW ShowMode, global::System.Boolean Wait) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.RemoveLastLine(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.CountChar(global::System.String Value, global::System.Int32 Char) { throw new global::System.NotImplementedException(); }
        global::System.Byte[] global::LormeVio._CUtils.CompressString(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.UncompressDataToString(ref global::System.Byte[] Data) { throw new global::System.NotImplementedException(); }
        global::System.Byte[] global::LormeVio._CUtils.CompressData(ref global::System.Byte[] Data) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsGUID(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.DisplayWaitProgress(global::System.Int32 Interval, global::System.String Caption, global::System.String Title, global::System.Boolean CanCancel, global::System.String CancelWarningMessage) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsInCollection(global::System.String Key, ref global::VBA.Collection Col) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.IndexOf(global::System.Object Item, global::VBA.Collection Col) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetCollectionString(global::System.String Key, ref global::VBA.Collection Col) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.CompareByteArray(ref global::System.Byte[] Value1, ref global::System.Byte[] Value2) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.FormatSID(ref global::System.Byte[] Sid) { throw new global::System.NotImplementedException(); }
        global::System.Byte[] global::LormeVio._CUtils.SID2ByteArray(global::System.String Sid) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.StripNulls(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.StripWin32ShellInvalidChars(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.GetUserPlatform() { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetMachineName() { throw new global::System.NotImplementedException(); }
        global::LormeVio.CTimeZones global::LormeVio._CUtils.GetTimeZoneList() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.SetScriptDebuggerEnabled(global::System.Boolean Value) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.CreateDotNetObject(global::System.String AssemblyFile, global::System.String TypeName) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.SplitProgIdString(global::System.String ProgIdString, ref global::System.String FileName, ref global::System.String ProgId) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.CompareVersions(global::System.String Version1, global::System.String Version2) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetObjectProgID(ref global::System.Object Obj) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.SendStringMessage(global::System.Int32 SenderHwnd, global::System.Int32 SendToHwnd, global::System.String Value) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.MakeFocusRectVisible(global::System.Int32 ControlHwnd) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.MakeLong(global::System.Int32 LoWord, global::System.Int32 HiWord) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::LormeVio._CUtils.LoWord(ref global::System.Int32 DWord) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::LormeVio._CUtils.HiWord(ref global::System.Int32 DWord) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetLongName(global::System.String ShortName) { throw new global::System.NotImplementedException(); }
        global::System.UInt32 global::LormeVio._CUtils.SelectColor(global::System.UInt32 InitialColor, global::System.Int32 OwnerHwnd, ref global::System.Boolean Cancel) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.GetLastCharPosFromString(global::System.String Value, global::System.String Char) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetCheckSum(global::System.String Text) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.SaveJPG(global::stdole.StdPicture Pic, ref global::System.Object Destination, global::System.Int32 Quality) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.SaveJPGToFile(global::stdole.StdPicture Pic, ref global::System.String DestinationFile, global::System.Int32 Quality) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.LoadJPG(global::System.Object Data, ref global::stdole.StdPicture Destination) { throw new global::System.NotImplementedException(); }
        global::stdole.StdPicture global::LormeVio._CUtils.LoadJPGDirect(global::System.Object Data) { throw new global::System.NotImplementedException(); }
        global::stdole.StdPicture global::LormeVio._CUtils.GetPictureFromURL(global::System.String URL) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetText(global::System.Int32 hWnd) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.SetText(global::System.Int32 hWnd, global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Int32[] global::LormeVio._CUtils.BuildLongArray(ref global::System.Object[] Values) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsWindowEnabled(global::System.Int32 hWnd) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.RebootSystem() { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.FormatCurrency(global::System.Decimal Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.FormatNumber(global::System.Object Value) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::LormeVio._CUtils.DecimalsCount(global::System.Object Expression) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.OpenExcel(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::LormeVio._CUtils.ValCurrency(global::System.String Expression) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.ValDecimal(global::System.String Expression) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.AutoSizeDropDownList(global::System.Int32 hWnd) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::LormeVio._CUtils.ConvertLocalTimeFromGMT(global::System.Int32 GMT, global::System.Object localTime) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::LormeVio._CUtils.ConvertLocalTimeToGMT(global::System.Object localTime) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::LormeVio._CUtils.ConvertGMTToLocalTime(global::System.DateTime GMT) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.ValidateFileName(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.GetCpuSpeed(global::System.Int32 cLocks) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.CompactPath(global::System.String Path, global::System.Int32 MaxLenght) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsInArray(global::System.Object Value, ref global::System.Object[] Values) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.ConvertMultiToSingleLine(global::System.String SourceText, global::System.String EndOfLineCharacter) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsValidIPAddress(global::System.String IPAddress) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsValidEmailAddress(global::System.String EmailAddress) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsOSPriorVista() { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.RepaintWindow(ref global::System.Object objThis, global::System.Boolean bClientAreaOnly) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.UrlEscape(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.UrlUnescape(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.VersionComp(global::System.String Version1, global::System.String Version2) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetRootURL_dotCOM() { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetRootURL_dotCA() { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetRootURLSecured_dotCA() { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.GetRootURLSecured_dotCOM() { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.DrawTransparent(global::System.Int32 DestDC, global::System.Int32 DestX, global::System.Int32 DestY, global::System.Int32 Width, global::System.Int32 Height, global::System.Int32 SrcDC, global::System.Int32 SrcX, global::System.Int32 SrcY, global::System.UInt32 TransColor) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.OutputDebugString(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.InvokeErrorDefault(ref global::System.Object Object, global::System.Object Name, global::LormeVio.InvokeCallEnum CallType, global::System.Object DefaultValue, ref global::System.Object[] Args) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CUtils.Invoke(ref global::System.Object Object, global::System.Object Name, global::LormeVio.InvokeCallEnum CallType, ref global::System.Object[] Args) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.SetWindowRedraw(global::System.Int32 hWnd, global::System.Boolean Value, global::System.Boolean Repaint) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.SafeValueBool(global::System.Object Value) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::LormeVio._CUtils.EnableFormCloseButton(global::System.Int32 hWnd, global::System.Boolean Enable) { throw new global::System.NotImplementedException(); }
        global::VBA.VbMsgBoxResult global::LormeVio._CUtils.ShowMessage(global::System.String Prompt, global::VBA.VbMsgBoxStyle Buttons, global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.DisplayRegionalSettingsControlPanel(global::LormeVio.WindowsIntlPanelEnum Panel) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.DisplayDesktopControlPanel(global::LormeVio.WindowsDeskPanelEnum Panel) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._CUtils.IsPropertiesEqual(global::LormeVio.CProperties Properties1, global::LormeVio.CProperties Properties2) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::LormeVio._CUtils.SplitList(global::System.String List, global::System.String Separators) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.JoinCollection(global::VBA.Collection CollectionObject, global::System.String Delimiter) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CProperties global::LormeVio._CUtils.MergeProperties(global::LormeVio.CProperties BaseProperties, global::LormeVio.CProperties ToMergeProperties) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CUtils.SetWindowTransparency(global::System.Int32 hWnd, global::System.Byte Value) { throw new global::System.NotImplementedException(); }
        global::System.Byte global::LormeVio._CUtils.GetWindowTransparency(global::System.Int32 hWnd) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.CompressStringToBase64(ref global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::LormeVio._CUtils.UncompressBase64ToString(ref global::System.String Value) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
