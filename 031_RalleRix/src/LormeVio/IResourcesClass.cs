using System;

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// <c>IResourcesClass</c> provides a way to load resource strings.
  /// </summary>
  [ComImport()]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("CC07E2A1-6602-4923-8F7B-47D2F5987C6B")]
  public class IResourcesClass : _IResources, IResources {
    /// <summary>
    /// Loads a resource string.
    /// </summary>
    /// <param name="ID">Resource ID of the string.</param>
    /// <param name="ProjectName">Name of the project used. This is an optional parameter.</param>
    /// <param name="Culture">Culture to load the string for. This is an optional parameter.</param>
    /// <returns>The resource string.</returns>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern String GetString([In] Int32 ID, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string ProjectName, [In] [Optional] [MarshalAs(UnmanagedType.Interface)] ICulture Culture);
  }
}
