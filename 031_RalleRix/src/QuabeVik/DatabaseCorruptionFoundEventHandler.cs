/*
 * Delegate for the parameterless corruption event, hidden from COM clients.
 */
using System.Runtime.InteropServices;

namespace QuabeVik
{
	[ComVisible(false)]
	public delegate void __CBackup_DatabaseCorruptionFoundEventHandler();
}
