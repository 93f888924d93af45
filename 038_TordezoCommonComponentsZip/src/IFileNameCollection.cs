/*
 * Defines the COM contract that FileNameCollection implements. The fixed DispIds let late-bound
 * clients call each member by the same dispatch number.
 */
using System;
using System.Runtime.InteropServices;

namespace Tordezo.Common.Components.Zip
{
	/// <summary>
	/// COM interface of the file name collection.
	/// </summary>
	[
	Guid("8AF905B2-FF10-4637-A6A0-2B923B3D1D40"),    
	]	
	public interface IFileNameCollection
	{                        
        [DispId(1)] string FileName { get; set;}
        [DispId(2)] string Error { get; }
        [DispId(3)] string this[int index] { set; get; }
        [DispId(4)] int Add(string value);
        [DispId(5)] int IndexOf(string value);
        [DispId(6)] void Insert(int index, string value);
        [DispId(7)] void Remove(string value);
        [DispId(8)] bool Contains(string value);
        [DispId(9)] int ListCount();
    }    
}
