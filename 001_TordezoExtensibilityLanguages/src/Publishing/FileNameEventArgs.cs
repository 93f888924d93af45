/*
 * Carries a file name between whoever raises an event and its handlers. A handler can set
 * Filename, or set Cancel to stop the operation. The name starts empty and Cancel starts false.
 */
using System;

namespace Tordezo.Extensibility.Languages.Publishing
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class FileNameEventArgs : EventArgs
	{
		private string _filename = string.Empty;
		private bool _cancel = false;

		public FileNameEventArgs()
		{
		}

		public FileNameEventArgs(string filename)
		{
			_filename = filename;
		}

		public string Filename
		{
			get { return _filename; }
			set { _filename = value; }
		}

		public bool Cancel
		{
			get { return _cancel; }
			set { _cancel = value; }
		}
	}
}
