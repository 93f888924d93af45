/*
 * Lists the three backup formats accepted by SetBackupMode, numbered 0 to 2.
 */
using System.Runtime.InteropServices;

namespace QuabeVik
{
	[Guid("79EE9C75-BD61-4D04-81D1-4C0BBAF45513")]
	public enum BackupModeEnum
	{
		bmCompressedTextFile,
		bmUncompressedTextFile,
		bmDirectCopy
	}
}
