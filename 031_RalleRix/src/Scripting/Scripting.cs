/*
 * Declares the COM interop types that let managed code call a COM component's folder,
 * folder-collection and text-stream objects by GUID and dispatch ID, plus the numeric constants
 * those calls take. A call on IFolder, IFolderCollection or ITextStream is sent to the COM object
 * under the DispId shown, so each DispId and parameter order must match what the component
 * expects. IFolder.CreateTextFile hands back a TextStream, which TextStreamClass implements
 * alongside ITextStream. The enums carry raw integers across the COM boundary, so their values
 * matter more than their names.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.CustomMarshalers;

namespace Scripting
{
    /// <summary>
    /// DefaultMember makes Path the member that late-bound callers reach when they use the object
    /// without naming a member.
    /// </summary>
    [DefaultMember("Path")]
    [ComImport]
    [Guid("C7C3F5A2-88A3-11D0-ABCB-00A0C90FFFC0")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    public interface IFolder
    {
        /// <summary>
        /// DefaultParameterValue lets C# callers omit Force, in which case false is sent.
        /// </summary>
        [DispId(1201)]
        void Delete([Optional, In, DefaultParameterValue(false)] bool Force);

        /// <summary>
        /// An omitted OverWriteFiles sends true, while Destination must always be given.
        /// </summary>
        [DispId(1203)]
        void Copy([MarshalAs(UnmanagedType.BStr), In] string Destination, [Optional, In, DefaultParameterValue(true)] bool OverWriteFiles);

        [DispId(1205)]
        void Move([MarshalAs(UnmanagedType.BStr), In] string Destination);

        /// <summary>
        /// If only FileName is passed, Overwrite is sent as true and Unicode as false. The returned
        /// interface pointer is wrapped as a TextStream.
        /// </summary>
        [DispId(1101)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TextStream CreateTextFile([MarshalAs(UnmanagedType.BStr), In] string FileName, [Optional, In, DefaultParameterValue(true)] bool Overwrite, [Optional, In, DefaultParameterValue(false)] bool Unicode);
    }

    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    [ComImport]
    [Guid("C7C3F5A3-88A3-11D0-ABCB-00A0C90FFFC0")]
    public interface IFolderCollection : IEnumerable
    {
        /// <summary>
        /// Name is passed through as a BSTR, and the new folder comes back as a Folder interface.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Folder Add([MarshalAs(UnmanagedType.BStr), In] string Name);

        /// <summary>
        /// DispId -4 is the COM new-enumerator slot. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator so foreach works, and new hides IEnumerable's version
        /// with this marshalled one.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The values 1, 2 and 8 are not contiguous; the COM side reads the raw integer, so they must
    /// not be renumbered.
    /// </summary>
    public enum IOMode : int
    {
        ForReading = 1,
        ForWriting = 2,
        ForAppending = 8
    }

    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    [Guid("53BAD8C1-E718-11CF-893D-00A0C9054228")]
    public interface ITextStream
    {
        /// <summary>
        /// Characters is a count, and the text read comes back as a BSTR.
        /// </summary>
        [DispId(10004)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Read([In] int Characters);

        [DispId(10005)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ReadLine();

        [DispId(10006)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ReadAll();

        [DispId(10007)]
        void Write([MarshalAs(UnmanagedType.BStr), In] string Text);

        /// <summary>
        /// Because Text defaults to an empty string, WriteLine() with no argument still sends a
        /// value.
        /// </summary>
        [DispId(10008)]
        void WriteLine([MarshalAs(UnmanagedType.BStr), Optional, In, DefaultParameterValue("")] string Text);

        [DispId(10009)]
        void WriteBlankLines([In] int Lines);

        [DispId(10010)]
        void Skip([In] int Characters);

        [DispId(10011)]
        void SkipLine();

        [DispId(10012)]
        void Close();
    }

    /// <summary>
    /// The implicit values 0, 1 and 2 match those of the second __MIDL enum below.
    /// </summary>
    public enum SpecialFolderConst
    {
        WindowsFolder,
        SystemFolder,
        TemporaryFolder
    }

    public enum StandardStreamTypes
    {
        StdIn,
        StdOut,
        StdErr
    }

    /// <summary>
    /// A ComImport class with no class interface: new TextStreamClass() creates the COM object
    /// registered under this GUID. The extern methods have no body, and the runtime forwards each
    /// one by the DispId it shares with ITextStream.
    /// </summary>
    [ComImport]
    [Guid("0BB02EC0-EF49-11CF-8940-00A0C9054228")]
    [ClassInterface(ClassInterfaceType.None)]
    public class TextStreamClass : ITextStream, TextStream
    {
        [DispId(10004)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Read([In] int Characters);

        [DispId(10005)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ReadLine();

        [DispId(10006)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ReadAll();

        [DispId(10007)]
        public virtual extern void Write([MarshalAs(UnmanagedType.BStr), In] string Text);

        [DispId(10008)]
        public virtual extern void WriteLine([MarshalAs(UnmanagedType.BStr), Optional, In, DefaultParameterValue("")] string Text);

        [DispId(10009)]
        public virtual extern void WriteBlankLines([In] int Lines);

        [DispId(10010)]
        public virtual extern void Skip([In] int Characters);

        [DispId(10011)]
        public virtual extern void SkipLine();

        [DispId(10012)]
        public virtual extern void Close();
    }

    /// <summary>
    /// TristateUseDefault and TristateMixed both equal -2, so once a value is passed the two cannot
    /// be told apart, and turning -2 back into a name may give either.
    /// </summary>
    public enum Tristate : int
    {
        TristateTrue = -1,
        TristateFalse = 0,
        TristateUseDefault = -2,
        TristateMixed = -2
    }

    /// <summary>
    /// The numbering runs from UnknownType = 0 to RamDisk = 5; only the integer crosses into COM.
    /// </summary>
    public enum __MIDL___MIDL_itf_scrrun_0001_0000_0001
    {
        UnknownType,
        Removable,
        Fixed,
        Remote,
        CDRom,
        RamDisk
    }

    public enum __MIDL___MIDL_itf_scrrun_0001_0000_0002
    {
        WindowsFolder,
        SystemFolder,
        TemporaryFolder
    }

    public enum __MIDL___MIDL_itf_scrrun_0001_0000_0003
    {
        StdIn,
        StdOut,
        StdErr
    }
}
