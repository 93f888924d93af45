/*
 * Keeps an ordered list of strings for COM clients and for the zip component. The zip component
 * reads it as the list of files or wildcard patterns to compress, and fills it with entry names
 * when listing an archive. Storage comes from CollectionBase: the typed members forward to its
 * List, which passes every change through OnValidate.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace Tordezo.Common.Components.Zip
{
	
	/// <summary>
	/// Classe de serviços de operação de ZIP/UnZip de ficheiros
	/// com várias funcionalidades I/O
	/// </summary>
	///
	
    [
    Guid("B2D3E84A-3CCC-4cc6-8E77-43FB6E67B105"),    
    ComVisible(true),
    ClassInterfaceAttribute(ClassInterfaceType.None),
    ProgId("Tordezo.Common.Components.Zip.Zip")    
	]		
  public class FileNameCollection : CollectionBase, IFileNameCollection
    {        
        private string _error= null;
        private string _fileName = null;
        /// <summary>
        /// Counter behind ListCount. Only Add, Insert and Remove move it, and it is kept apart from
        /// the Count that CollectionBase takes from the list itself.
        /// </summary>
        private int _count = 0;
        public FileNameCollection()
        {
            _count = 0;
        }

		#region Public Methods
		public string FileName
		{
			get {return _fileName;}
			set {_fileName = value;}
		}

		public string Error
		{
			get {return _error;}
		}

                      
        public string this[int index]
        {
            get {return (string)List[index];}
            set {List[index] = value;}
        }

        /// <summary>
        /// Returns the zero-based index the new string received, so the first Add on an empty
        /// collection returns 0.
        /// </summary>
        public int Add(string value)
        {
            _count++;
            // nota: add retorna o indice do item
            return List.Add(value);  
        }

        public int IndexOf(string value)
        {
            return List.IndexOf(value);
        }

        public void Insert(int index, string value)
        {
            List.Insert(index, value);
            _count ++;
        }
        
        public void Remove(string value)
        {
            List.Remove(value);
            _count --;
        }
        
        public bool Contains(string value)
        {
            return List.Contains(value);
        }
		public int ListCount()
		{
			return _count;
		}
		#endregion

		#region  implementations
		
		/// <summary>
		/// CollectionBase calls this before each insert, set or remove made through List, so a
		/// value that is not a string throws ArgumentException and leaves the list unchanged.
		/// </summary>
		protected override void OnValidate(Object value)
        {
            if (value.GetType() != typeof(System.String))
                throw new ArgumentException("value must be of type string.", "value");
        }                
		#endregion

   	}
}
