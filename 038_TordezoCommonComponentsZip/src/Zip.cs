/*
 * Compresses lists of files into a zip archive, and extracts, counts, lists or searches archives,
 * raising progress events along the way. Compression opens one ZipOutputStream, then scans the
 * directory of each listed path for names matching a wildcard; the scanner calls back into
 * OnProcessZipFile, which writes into that shared stream. Extraction reads entries in order
 * through ZipInputStream and hands each one to ExtractFile. The fields _position, _numberOfFiles,
 * _buffer and _zipOutputStream are shared between calls, so one instance runs one operation at a
 * time.
 */
using System;
using System.IO;
using System.Text.RegularExpressions;
using System.Runtime.InteropServices;


using ICSharpCode.SharpZipLib.Core;
using ICSharpCode.SharpZipLib.Zip;
using ICSharpCode.SharpZipLib.Zip.Compression;

namespace Tordezo.Common.Components.Zip
{
	/// <summary>
	/// Classe de serviços de operação de ZIP/UnZip de ficheiros
	/// com várias funcionalidades I/O
	/// </summary>
	///
	[
    Guid("A22CE555-56F1-465b-B729-8656C4F6016F"),
    ComSourceInterfaces(typeof(ITordezoZipEvents)),    
    ClassInterfaceAttribute(ClassInterfaceType.None),
    ComVisible(true),
    ProgId("Tordezo.Common.Components.Zip.Zip")
	]		
	public class Zip : ITordezoZip
	{
        /// <summary>
        /// The delegate signatures match the ITordezoZipEvents methods, so COM clients can sink
        /// these events by DispId.
        /// </summary>
        public delegate void BeforeProcessZipFileDelegate(object sender, ZipScanEventArgs args);
        public delegate void ProcessZipFileDelegate(object sender, ZipScanEventArgs args);
        public delegate void CompletedZipFileDelegate(object sender, ZipScanEventArgs args);
        public delegate void ZipFileFailureDelegate(object sender, ZipScanEventArgs args);

        public delegate void BeforeProcessUnZipFileDelegate(object sender, ZipScanEventArgs args);
        public delegate void ProcessUnZipFileDelegate(object sender, ZipScanEventArgs args);
        public delegate void CompletedUnZipFileDelegate(object sender, ZipScanEventArgs args);
        public delegate void UnZipFileFailureDelegate(object sender, ZipScanEventArgs args);

        private IEntryFactory _entryFactory = new ZipEntryFactory();
        /// <summary>
        /// Assigned only inside the using block in ZipFiles. The scanner callbacks write to it, so
        /// they must run while it is open.
        /// </summary>
        private ZipOutputStream _zipOutputStream = null;
        /// <summary>
        /// Together with _position, this feeds the event arguments. While zipping, _position is the
        /// 1-based index of the list entry being scanned, so every file that one wildcard matches
        /// shares the same value.
        /// </summary>
        private int _numberOfFiles;
        private const int BufferSize = 4096;
        /// <summary>
        /// One 4096-byte buffer, reused both for reading source files when zipping and for copying
        /// entry data when extracting.
        /// </summary>
        private byte [] _buffer = new byte[BufferSize];
        
        /// <summary>
        /// Holds the message of the last failure. Later successful calls do not clear it.
        /// </summary>
        private string _error;
        private bool _recursive;
        private bool _restoreDateTime = false;
        private string _password;
        private string _outputDirectory;
        private int _position;
        private string _zipFileName;

        /// <summary>
        /// Sum of the listed files' sizes, sent as the total in each zip progress event.
        /// </summary>
        private int _totalFilesLength;
        //
        // Eventos
        //

        
        //
        // PackFiles events
        //
        public event BeforeProcessZipFileDelegate BeforeProcessZipFile;
        public event ProcessZipFileDelegate ProcessZipFile;
        public event CompletedZipFileDelegate CompletedZipFile;
        public event ZipFileFailureDelegate ZipFileFailure;

        //
        // UnPackFiles events
        
        public event BeforeProcessUnZipFileDelegate ProcessUnZipFile;
        public event ProcessUnZipFileDelegate BeforeProcessUnZipFile;
        public event CompletedUnZipFileDelegate CompletedUnZipFile;
        public event UnZipFileFailureDelegate UnZipFileFailure;
 
		#region Public Methods
        /// <summary>
        /// Construtor
        /// </summary>
		public Zip()
		{
            _restoreDateTime = false;
		}
		        
        public string Password
        {
            get {return _password;}
            set {_password = value;}
        }

        public string Error
        {
            get {return _error;}
        }
        
        public bool Recursive
        {
            get {return _recursive;}
            set {_recursive = value;}
        }

        public bool RestoreDateTime
        {
            get {return _restoreDateTime;}
            set {_restoreDateTime = value;}
        }

        public string OutputDirectory
        {
            get {return _outputDirectory;}
            set {_outputDirectory = value;}
        }

        public string ZipFileName
        {
            get {return _zipFileName;}
            set {_zipFileName = value;}
        }

        /// <summary>
        /// Função para comprimir um arquivo ZIP
        /// </summary>
        /// <param name="filesListName">List with the file to compress</param>
        public bool ZipFiles(FileNameCollection filesListName)
        {
            // Uses the ZipFileName property as the archive path.
            return ZipFiles(filesListName, _zipFileName);
        }
        
                
        public bool ZipFiles(FileNameCollection filesListName, string zipFileName)
        {                        
            // An empty list fails before any archive file is created or overwritten.
            if (filesListName.Count == 0)
            {
                _error = "Missing Files";
                return false;
            }
            
            try
            {            
                // Computed before the archive is opened, so that progress events have a total from
                // the first file onwards.
                _totalFilesLength = TotalFilesLength(filesListName);                                                        
                // File.Create truncates any existing archive of that name. The using block
                // disposes the stream even when a scan throws.
                using(_zipOutputStream = new ZipOutputStream(File.Create(zipFileName)))
                {                    
                    _zipOutputStream.Password = _password;                                        
                    _zipOutputStream.SetLevel(9); // compression level = higher, best compression
                    _position = 0;
                    _numberOfFiles = filesListName.Count;

                    for (int i = 0; i < filesListName.Count; i++)
                    {
                        _position ++;
                        string file = filesListName[i].ToString();
                        // Only the file-name part becomes the pattern, and the directory part is
                        // scanned as given. For C:\logs\*.log the pattern is \b.*\.log$ and
                        // C:\logs is the directory scanned.
                        string wildcard = WildcardToRegex(Path.GetFileName(file));
                        // get all files from directory that match extension...
                        FileSystemScanner s = new FileSystemScanner(wildcard);
                        // The scanner calls these for each match: OnProcessZipFile writes the
                        // entry, while the other two only raise events.
                        s.ProcessFile = new ProcessFileHandler(this.OnProcessZipFile);
                        s.FileFailure = new FileFailureHandler(this.OnZipFileFailure);
                        s.CompletedFile = new CompletedFileHandler(this.OnCompletedZipFile);

                        // A list entry whose directory does not exist is skipped without error; a
                        // bare name such as a.txt has an empty directory part and is skipped too.
                        // Passing false keeps the scan to that one directory.
                        if (Directory.Exists(Path.GetDirectoryName(file)))
                            s.Scan(Path.GetDirectoryName(file), false);
                    }
                    // Finish writes the archive's central directory, which the file needs before
                    // it can be read as a zip.
                    _zipOutputStream.Finish();
                    _zipOutputStream.Close();
                }
            }
            catch (Exception e)
            {
                // Failures inside the scanner callbacks are caught by those handlers and never
                // reach here, so ZipFiles can return true while Error holds a handler's message.
                _error = "ZipFiles - " + e.Message;                
                return false;
            }        
            return true;
        }
                        
        /// <summary>
        /// Função que para descomprimir um ficheiro ZIP
        /// </summary>
        /// <returns>True - if succeeded, False - Otherwise</returns>
        public bool UnZipFiles()
        {
            // The parameterless overload and the one-argument overload fill in the missing values
            // from ZipFileName and OutputDirectory.
            return UnZipFiles(_zipFileName);
        }
        public bool UnZipFiles(string zipFileName)
        {
            return UnZipFiles(zipFileName, _outputDirectory);
        }
        public bool UnZipFiles(string zipFileName, string outputDirectory)
        {
            // Both checks run before any directory or file is touched.
            if (string.IsNullOrEmpty(outputDirectory))
            {
                _error = "Missing output file";
                return false;
            }

            if (!File.Exists(zipFileName))
            {
                _error = "File " + zipFileName + " does not exist";
                return false;
            }
   
            return DecompressArchive(zipFileName, outputDirectory);
        }
        /// <summary>
        /// Função para verificar se um determinado ficheiro pertence a arquivo.
        /// </summary>
        /// <param name="fileName">Name of the file</param>
        /// <param name="zipFileName">ZIP file</param>
        /// <returns>False se não for arquivo ZIP, ou não existir o ficheiro ou o ficheiro não pertencer ao arquivo</returns>
        public bool FileInArchive(string fileName, string zipFileName)
        {
            // A null, empty or missing archive path returns false without setting Error.
            if (!FileExists(zipFileName))
                return false;
            
            try                
            {
                using(ZipFile localZip = new ZipFile(zipFileName))
                {
                    foreach (ZipEntry currentEntry in localZip)
                    {
                        // Names are compared ignoring case, first as stored and then as the bare
                        // file name. So the entry docs/report.txt matches both docs/report.txt and
                        // report.txt.
                        if (string.Compare(currentEntry.Name, fileName, true) == 0)
                            return true;
                        else if (string.Compare(Path.GetFileName(Path.GetFullPath(currentEntry.Name)), fileName, true) == 0)
                            return true;
                    }
                }
            }
            catch (Exception e)
            {
                _error = "FileInArchive - " + e.Message;
                return false;
            }
            return false;
        }

        /// <summary>
        /// Retorna o numero de ficheiros num determinado ficheiro ZIP.
        /// </summary>
        /// <param name="zipFileName">ZIP file name</param>
        /// <returns>0 se o ficheiro não existir, ou o número de ficheiros no arquivo</returns>
        public int ArchiveFilesCount(string zipFileName)
        {
            // Returns 0 for a missing archive without opening it.
            if (!FileExists(zipFileName))
                return 0;

            int length;
            try
            {
                // ZipFile.Count is a long, and a value above int.MaxValue is clamped to
                // int.MaxValue. Only OverflowException is caught, so any other failure from
                // ZipFile reaches the caller.
                using (ZipFile z = new ZipFile(zipFileName))
                length = Convert.ToInt32(z.Count);
            }
            catch (OverflowException)
            {
                length = int.MaxValue;
            }
            return length;
        }

        /// <summary>
        /// Retorna uma lista com os ficheiros dentro de um determinado arquivo ZIP
        /// </summary>
        public FileNameCollection ArchiveFilesList(string zipFileName)
        {
            // Null means the archive is missing or could not be read. An archive with no entries
            // gives an empty collection.
            if (!FileExists(zipFileName))
                return null;

            FileNameCollection list = new FileNameCollection();
            
            try                
            {
                using(ZipFile localZip = new ZipFile(zipFileName))
                {
                    foreach (ZipEntry currentEntry in localZip)
                    {
                        // Names are added exactly as stored in the archive, forward slashes
                        // included.
                        list.Add(currentEntry.Name);
                    }
                }
            }
            catch (Exception e)
            {
                _error = "FileInArchive - " + e.Message;
                return null;
            }
            return list;
        }

        /// <summary>
        /// Função para descomprimir um ficheiro ZIP
        /// </summary>
        /// <param name="zipFileName">ZIP file name</param>
        /// <param name="targetDirectory">Directory para onde todos os ficheiros que estejam no ZIP serão descomprimidos</param>
        /// <returns>true - Sucesso, false - Caso contrário</returns>
        private bool DecompressArchive(string zipFileName, string targetDirectory)
        {            
            bool extracted = true;
            try
            {
                // The archive is opened once only to count its entries for the event arguments,
                // then reopened as a stream for sequential extraction.
                using(ZipFile localZip = new ZipFile(zipFileName))
                    _numberOfFiles = Convert.ToInt16(localZip.Count);

                using(FileStream fileStreamIn = File.Open(zipFileName, FileMode.Open, FileAccess.Read))                
                {
                    using(ZipInputStream streamIn = new ZipInputStream(fileStreamIn))
                    {
                        // Set before the first GetNextEntry so that encrypted entries can be read.
                        streamIn.Password = _password;                        
                        _position = 0;
                        ZipEntry entry;
                        // A cancelled or refused entry does not stop the remaining entries, but
                        // the archive is then reported as not fully extracted.
                        while ((entry= streamIn.GetNextEntry()) != null)
                        {
                            // Using & rather than && keeps ExtractFile running for later entries
                            // after one of them returns false.
                            extracted &= ExtractFile(streamIn, entry, targetDirectory);
                        }
                    }
                }
            }
            catch(Exception e)
            {
                // An exception here stops the loop; files already extracted stay on disk.
                _error = "Exception decompressing - " + e.Message;
                return false;
            }            
            return extracted;
        }

        /// <summary>
        /// Função para extrair o ficheiro de dentro de ZIP file.
        /// </summary>
        /// <param name="inputStream">input ZIP stream</param>
        /// <param name="theEntry">ZipEntry para processar o ficheiro</param>
        /// <param name="targetDirectory">directoria de destino</param>
        /// <returns>true - Sucesso, false - Caso contrário</returns>
        private bool ExtractFile(Stream inputStream, ZipEntry theEntry, string targetDirectory)
        {
            try
            {
                string newName; // novo nome, sem directoria
                string fileName; // novo nome, com directoria
                string pathRoot; // path anterior        
        
                // For a rooted name the root is dropped so the entry lands under targetDirectory.
                // For example, C:\data\a.txt loses C:\ and becomes data\a.txt.
                if (Path.IsPathRooted(theEntry.Name))
                {
                    pathRoot = Path.GetPathRoot(theEntry.Name);
                    pathRoot = theEntry.Name.Substring(pathRoot.Length);
                    newName = Path.Combine(Path.GetDirectoryName(pathRoot), Path.GetFileName(theEntry.Name));                    
                }
                else
                    newName = theEntry.Name.Replace("/","\\");
                    // quando comprimimos os ficheiros, o .NET Mantém a directoria onde estava o ficheiro                                    
                    // quando é descompactado, ele cria a mesma directoria que o ficheiro tinha quando foi compactado
                    // para fazer isso ele substitui a "\" por "/", por este motivo, e' necessario retornar para o estado inicial.
    
                newName = newName.Replace("/","\\");
                
                // create diretory if the diretory does NOT exist                
                fileName = Path.Combine(targetDirectory, newName);
                // An entry with an empty name writes nothing and counts as success.
                if (newName.Length > 0)
                {                                                     
                    if (!IsInsideDirectory(fileName, targetDirectory))
                    {
                        _error = "Extract File - Entry " + theEntry.Name + " is outside the target directory";
                        return false;
                    }
                    // Handlers may cancel or change FileName. The file is created at the possibly
                    // changed BeforeArguments.FileName, while the later events still report the
                    // original path.
                    ZipScanEventArgs BeforeArguments = new ZipScanEventArgs(fileName, _position, _numberOfFiles, false);
                    if (BeforeProcessUnZipFile != null)
                        BeforeProcessUnZipFile(this, BeforeArguments);
                    if (BeforeArguments.Cancel) return false;
                
                    // Creates any missing parent directories of the output path.
                    if (!Directory.Exists(Path.GetDirectoryName(BeforeArguments.FileName)))
                        Directory.CreateDirectory(Path.GetDirectoryName(BeforeArguments.FileName));
                
                    using (FileStream streamWriter = File.Create(BeforeArguments.FileName))                            
                    {
                        // ZipInputStream stops reading at the end of the current entry, so Copy
                        // writes only this entry's bytes.
                        StreamUtils.Copy(inputStream, streamWriter, _buffer);                        
                        // Raised once per entry, after all its data is written. Cancelling here
                        // returns false but leaves the written file in place.
                        ZipScanEventArgs ProcessArguments = new ZipScanEventArgs(fileName, _position, _numberOfFiles, false);
                        if (ProcessUnZipFile != null)
                            ProcessUnZipFile(this, ProcessArguments);
                        if (ProcessArguments.Cancel) return false;                    
                    }
                                        
                    ZipScanEventArgs CompletedArguments = new ZipScanEventArgs(fileName, _position, _numberOfFiles, false);
                    if (CompletedUnZipFile != null)
                        CompletedUnZipFile(this, CompletedArguments);
                    // Cancelling at completion also skips the timestamp update below.
                    if (CompletedArguments.Cancel) return false;

                    // The file's last-write time becomes either the time stored in the entry or
                    // the moment of extraction.
                    if (_restoreDateTime)
                        File.SetLastWriteTime(BeforeArguments.FileName, theEntry.DateTime);
                    else
                        File.SetLastWriteTime(BeforeArguments.FileName, System.DateTime.Now);
                }
            }
            catch(Exception e)
            {
                _error = "Extract File - " + e.Message;
                // The failure event fires only for an entry that failed, as on the zip side, and
                // carries the entry's name in the archive.
                ZipScanEventArgs FailureArguments = new ZipScanEventArgs(theEntry.Name, _position, _numberOfFiles, false);
                if (UnZipFileFailure != null)
                    UnZipFileFailure(this, FailureArguments);
                return false;
            }
            return true;
        }

        private bool IsInsideDirectory(string path, string directory)
        {
            // The trailing separator stops a sibling such as C:\out2 from passing as inside
            // C:\out. The comparison ignores case.
            string basePath = Path.GetFullPath(directory);
            if (!basePath.EndsWith(Path.DirectorySeparatorChar.ToString()))
                basePath += Path.DirectorySeparatorChar;
            return Path.GetFullPath(path).StartsWith(basePath, StringComparison.OrdinalIgnoreCase);
        }

        private bool FileExists(string fileName)
        {
            if (string.IsNullOrEmpty(fileName))
                return false;
            if (!File.Exists(fileName))
                return false;
            return true;
        }
        
        private bool PathValid(string path)
        {
   Regex pattern = new Regex(@"^(([a-zA-Z]\:)|(\\))(\\{1}|((\\{1})[^\\]([^/:*?<>""|]*))+)$");
            return pattern.IsMatch(path);
        }

        private string WildcardToRegex(string Wildcard)
        {
        // The decision uses the raw wildcard: a dot with at least one character after it makes the
        // result an anchored extension match.
        int ExtensionSeparatorPos = Wildcard.IndexOf('.');
        bool ExtensionSearch = (ExtensionSeparatorPos >= 0) && (ExtensionSeparatorPos < Wildcard.Length - 1);

        // The dot is escaped before ? becomes a dot, so those new dots stay wildcards. For
        // example, file?.log gives \bfile.\.log$, while a name with no such dot, like data, is
        // returned unanchored.
        String formatedWildcard = Wildcard.Replace(".", @"\.");
        formatedWildcard = formatedWildcard.Replace("?", ".");
        formatedWildcard = formatedWildcard.Replace("*", @".*");
        formatedWildcard = formatedWildcard.Replace("(", @"\(");
        formatedWildcard = formatedWildcard.Replace(")", @"\)");
        formatedWildcard = formatedWildcard.Replace("{", @"\{");
        formatedWildcard = formatedWildcard.Replace("}", @"\}");
        if (ExtensionSearch)
          formatedWildcard = @"\b" + formatedWildcard + "$";
        return formatedWildcard;
        }
        
        /// <summary>
        /// Delegate handler function for zipping.
        /// </summary>
        /// <param name="sender">RuntimeExceptions.</param>
        /// <param name="Arguments">ScanArguments</param>
        private void OnProcessZipFile(object sender, ScanEventArgs Arguments)
        {            
            try
            {
                // Position here is the list index, not a per-file count. A handler can cancel to
                // skip this file or change FileName to rename its entry; the data is still read
                // from the scanned path.
                ZipScanEventArgs BeforeArguments = new ZipScanEventArgs(Arguments.Name, _position, _numberOfFiles, false);
                if (BeforeProcessZipFile != null)
                    BeforeProcessZipFile(this, BeforeArguments);                
                if (BeforeArguments.Cancel) return;

                int size = 0;                
                // FileShare.ReadWrite lets the file be read while another process has it open for
                // writing.
                using (FileStream streamReader = new FileStream(Arguments.Name, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                {
                    // Passing true lets the factory take the file's details from disk.
                    ZipEntry entry = _entryFactory.MakeFileEntry(BeforeArguments.FileName, true);
                    // Size is set before PutNextEntry so that the entry records the expected
                    // length.
                    entry.Size = streamReader.Length;                                        
                    _zipOutputStream.PutNextEntry(entry);
                    
                    int sizeRead = 0;
                
                    // Reads in 4096-byte chunks. The last pass reads 0 bytes, writes nothing and
                    // still raises a progress event, so a 10000-byte file reports 4096, 8192,
                    // 10000 and 10000.
                    do
                    {
                        sizeRead = streamReader.Read(_buffer, 0, _buffer.Length);
                        _zipOutputStream.Write(_buffer, 0, sizeRead);

                        try
                        {
                            size += sizeRead;
                        }
                        catch
                        {
                            size = int.MaxValue;
                        }                                               

                        // Progress events reuse the fields: Position carries the bytes of this
                        // file written so far, and NumberOfFiles carries the total from
                        // TotalFilesLength.
                        ZipScanEventArgs Arguments2 = new ZipScanEventArgs(Arguments.Name, size, _totalFilesLength, false);
                        if (ProcessZipFile != null)
                            ProcessZipFile(this, Arguments2);

                    } while (sizeRead > 0);

                    streamReader.Close();
                    }// using
                    
            }
            catch(Exception e)
            {
                // Only Error records the failure; the scanner then moves on to its next match.
                _error = "OnProcessZipFile " + e.Message;               
            }
        }
        /// <summary>
        /// Delegate handler function for complete event zipping.
        /// </summary>
        /// <param name="sender">RuntimeExceptions.</param>
        /// <param name="Arguments">ScanArguments</param>
        private void OnCompletedZipFile(object sender, ScanEventArgs Arguments)
        {            
            try
            {
                // Raised by the scanner after each processed file, with the list position and the
                // list length.
                ZipScanEventArgs CompletedArguments = new ZipScanEventArgs(Arguments.Name, _position, _numberOfFiles, false);
                if (CompletedZipFile != null)
                    CompletedZipFile(this, CompletedArguments);
            }
            catch(Exception e)
            {
                _error = "OnCompletedZipFile - " + e.Message;                
            }            
        }
        /// <summary>
        /// Delegate handler function for errors.
        /// </summary>
        /// <param name="sender">RuntimeExceptions.</param>
        /// <param name="Arguments">ScanArguments</param>
        private void OnZipFileFailure(object sender, ScanFailureEventArgs Arguments)
        {                        
            try
            {
                // Raised when the scanner reports a failure for a path. Only the name is passed
                // on, not the exception.
                ZipScanEventArgs ScanArguments = new ZipScanEventArgs(Arguments.Name, _position, _numberOfFiles, false);
                if (ZipFileFailure != null)
                    ZipFileFailure(this, ScanArguments);
            }
            catch(Exception e)
            {
                _error = "OnZipFileFailure - " + e.Message;                
            }            
        }

        private int TotalFilesLength(FileNameCollection files)
        {
            // The sum is an int, and each file length is cast from long.
            int totalLength = 0;
            for (int i = 0; i < files.Count; i++)
            {
                // Only entries naming existing files are measured, so a pattern entry such as
                // C:\logs\*.log adds 0.
                if (File.Exists(files[i]))
                {
                    using (FileStream streamReader = new FileStream(files[i], FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                        totalLength += (int) streamReader.Length;
                }
            }
            return totalLength;
        }
		#endregion
        
    }
}
