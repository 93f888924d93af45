/*
 * Declares the dispatch-only event interface that Zip names as its COM event source, so COM
 * clients sink Zip's events by these DispIds. Ids 1 to 4 belong to compressing and 5 to 8 to
 * extracting, and each passes a ZipScanEventArgs.
 */
using System;
using System.Runtime.InteropServices;

namespace Tordezo.Common.Components.Zip
{
	[
    InterfaceType(ComInterfaceType.InterfaceIsIDispatch),
	Guid("DF399143-47A4-48df-A3EC-5F190D5642B2")]
	public interface ITordezoZipEvents
	{					
        // PackFiles events
        [DispId(1)] void BeforeProcessZipFile(object sender, ZipScanEventArgs args);
        [DispId(2)] void ProcessZipFile(object sender, ZipScanEventArgs args);
        [DispId(3)] void CompletedZipFile(object sender, ZipScanEventArgs args);
        [DispId(4)] void ZipFileFailure(object sender, ZipScanEventArgs args);

        // UnPackFiles events        
        [DispId(5)] void BeforeProcessUnZipFile(object sender, ZipScanEventArgs args);
        [DispId(6)] void ProcessUnZipFile(object sender, ZipScanEventArgs args);
        [DispId(7)] void CompletedUnZipFile(object sender, ZipScanEventArgs args);
        [DispId(8)] void UnZipFileFailure(object sender, ZipScanEventArgs args);
	}
}
