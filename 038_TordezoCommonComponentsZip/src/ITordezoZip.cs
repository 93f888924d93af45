using System;
using System.Runtime.InteropServices;

namespace Tordezo.Common.Components.Zip
{
	/// <summary>
	/// COM interface of the zip component.
	/// </summary>
	/// 
		
	[
	Guid("1352F4C0-2BA4-4493-8BAF-EB220311E527")
	]	
	public interface ITordezoZip
	{
        /// <summary>
        /// Property to restore the zip file datetime when it was created
        /// </summary>
        [DispId(1)] bool RestoreDateTime { get; set;}

        /// <summary>
        /// Password code to use when zip/unzip
        /// </summary>
        [DispId(2)] string Password { get; set; }

        /// <summary>
        /// OutputDirectory where to unzip files to
        /// </summary>
        [DispId(3)] string OutputDirectory { get; set; }

        /// <summary>
        /// Return last component error
        /// </summary>
        [DispId(4)] string Error { get; }

        /// <summary>
        /// Method to zip a list of files. ZipFileName must be previously set
        /// </summary>
        /// <param name="filesListName">List of files to process</param>
        /// <returns>True for success, false otherwise</returns>
        [DispId(5)] bool ZipFiles(FileNameCollection filesListName);

        /// <summary>
        /// Method to zip a list of files into a specified output zip file
        /// </summary>
        /// <param name="filesList">List of files to process</param>
        /// <param name="zipFileName">Output zip file name</param>
        /// <returns>True for success, false otherwise</returns>
        [DispId(6)] bool ZipFiles(FileNameCollection filesList, string zipFileName);
        
        /// <summary>
        /// Method to unzip a ZIP file into OutputDirectory. ZipFileName property must be previously set
        /// </summary>
        /// <returns>True for success, false otherwise</returns>
        [DispId(7)] bool UnZipFiles();
        
        /// <summary>
        /// Method to unzip a ZIP file into OutputDirectory
        /// </summary>
        /// <param name="zipFileName"></param>
        /// <returns>True for success, false otherwise</returns>
        [DispId(8)] bool UnZipFiles(string zipFileName);

        /// <summary>
        /// Method to unzip a ZIP file into outputDirectory
        /// </summary>
        /// <param name="zipFileName"></param>
        /// <param name="outputDirectory"></param>
        /// <returns>True for success, false otherwise</returns>
        [DispId(9)] bool UnZipFiles(string zipFileName, string outputDirectory);
		
		/// <summary>
		/// Method for checking if a file is stored in a zip archive.
		/// </summary>
		/// <param name="fileName"></param>
		/// <param name="zipFileName"></param>
		/// <returns>True if the file is found in the archive, false otherwise.</returns>
        [DispId(10)] bool FileInArchive(string fileName, string zipFileName);
		
		/// <summary>
		/// Method for get the amount of entries in a the arvchive (zip file).
		/// </summary>
		/// <param name="zipFileName"></param>
		/// <returns>The amount of entries found in the archive, otherwise 0.</returns>
        [DispId(11)] int ArchiveFilesCount(string zipFileName);

		/// <summary>
		/// Method to get the content of a the arvchive (zip file).
		/// </summary>
		/// <param name="zipFileName"></param>
		/// <returns>The list of entry names, or null on failure</returns>
        [DispId(12)] FileNameCollection ArchiveFilesList(string zipFileName);
    }
}
