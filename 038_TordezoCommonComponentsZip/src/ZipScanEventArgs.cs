/*
 * Carries one notification from Zip to its event handlers: a file name, a position, a total and a
 * cancel flag. Every property is settable, and Zip reads Cancel and FileName back after some
 * events, so a handler can skip an entry or redirect its name or output path.
 */
using System;
using System.Runtime.InteropServices;

namespace Tordezo.Common.Components.Zip
{
	
	/// <summary>
	/// Classe de serviços de operação de ZIP/UnZip de ficheiros
	/// com várias funcionalidades I/O
	/// </summary>
	///
    [
    Guid("F04D5BB0-AE61-48a7-8565-944ECFFAB6BB"),
    ComVisible(true),
    ClassInterface(ClassInterfaceType.AutoDual)
    ]
    public class ZipScanEventArgs : System.EventArgs
    {
        #region Constructor
        public ZipScanEventArgs(string fileName, int position, int numberOfFiles, bool cancel)
        {
            _fileName = fileName;
            _position = position;
            _numberOfFiles = numberOfFiles;
            _cancel = cancel;
        }
        #endregion
        
        #region Private variables
        private string _fileName;
        private int _position;
        private int _numberOfFiles;
        private bool _cancel;					
        #endregion

		#region  Public methods
        public string FileName
        {
            get
            {
                return _fileName;
            }
            set
            {
                _fileName = value;
            }
        }

        /// <summary>
        /// In zip progress events this holds the bytes of the current file written so far, not a
        /// file index.
        /// </summary>
        public int Position
        {
            get
            {
                return _position;
            }
            set
            {
                _position = value;
            }
        }
        /// <summary>
        /// In zip progress events this holds the summed byte length of the listed files.
        /// </summary>
        public int NumberOfFiles
        {
            get
            {
                return _numberOfFiles;
            }
            set
            {
                _numberOfFiles = value;
            }
        }

        /// <summary>
        /// Zip creates every instance with false; a handler sets it to true to stop processing of
        /// that file.
        /// </summary>
        public bool Cancel
        {
            get
            {
                return _cancel;
            }
            set
            {
                _cancel = value;
            }
        }
		#endregion
    }
}
