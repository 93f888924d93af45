namespace BelraRen {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Classe CEditSetHelperClass
    /// </summary>
    [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
    [ComImport()]
    [TypeLibType((short)2)]
    [Guid("48F507AD-93F3-491F-B331-2025D7D3D6DB")]
    [ClassInterface((short)0)]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1107:Le code ne doit pas contenir d’instructions multiples sur une ligne", Justification="C’est la définition de COM Interop.")]
    public class CEditSetHelperClass : _CEditSetHelper, CEditSetHelper, LormeVio._ISyncAction {
        
        /// <summary>
        /// Méthode RemoveCustomizations
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020005)]
        public virtual extern bool RemoveCustomizations();
        
        /// <summary>
        /// Méthode HasCustomizations
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020006)]
        public virtual extern bool HasCustomizations([In, Optional, MarshalAs(UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetDataObjectsFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CDataObjects GetDataObjectsFromDB(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, 
            [In]
            bool GetAllUnique = false, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "");
        
        /// <summary>
        /// Méthode GetDataObjectFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020008)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CDataObject GetDataObjectFromDB(
            [In, MarshalAs(UnmanagedType.BStr)] 
            string DataObjectID, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            SysaFen.CConnection Connection, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "");
        
        /// <summary>
        /// Méthode GetDesignerObjectsFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen.CDesignerObjects GetDesignerObjectsFromDB(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In, Optional]
            bool GetAllUnique, 
            [In, Optional, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID);
        
        /// <summary>
        /// Méthode GetDataObjects
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002000A)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CDataObjects GetDataObjects(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, 
            [In]
            bool GetAllUnique = false, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "");
        
        /// <summary>
        /// Méthode GetDataObject
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002000B)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CDataObject GetDataObject(
            [In, MarshalAs(UnmanagedType.BStr)] 
            string DataObjectID, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            SysaFen.CConnection Connection, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "");
        
        /// <summary>
        /// Méthode GetDataObjectsFromXML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002000C)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CDataObjects GetDataObjectsFromXML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetDesignerObjects
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002000D)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen.CDesignerObjects GetDesignerObjects(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In]
            bool GetAllUnique = false, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "");
        
        /// <summary>
        /// Méthode GetDesignerObjectFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002000E)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen._IDesignerObject GetDesignerObjectFromDB(
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ObjectID, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "", 
            [In]
            bool IncludeAllModules = false);
        
        /// <summary>
        /// Méthode GetDesignerObjectsFromXML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002000F)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen.CDesignerObjects GetDesignerObjectsFromXML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetDesignerObjectsFromSystemObjects
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020010)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen.CDesignerObjects GetDesignerObjectsFromSystemObjects(
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetEditSetHeader
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020011)]
        public virtual extern void GetEditSetHeader(
            [In, MarshalAs(UnmanagedType.Interface)] 
            MSXML2.IXMLDOMElement Element, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] 
            ref string LastCommit, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] 
            ref string LastCommitUsers, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] 
            ref string FrameworkVersion, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] 
            ref string FrameworkMinVersion, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] 
            ref string FrameworkMaxVersion, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] 
            ref string DatabaseID);
        
        /// <summary>
        /// Méthode GetQueriesFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020016)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CQueries GetQueriesFromDB(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "");
        
        /// <summary>
        /// Méthode GetQueriesFromXML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020017)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CQueries GetQueriesFromXML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetGlobalActionsFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020018)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetGlobalActionsFromDB(
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            SysaFen.CConnection Connection, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID = "");
        
        /// <summary>
        /// Méthode GetPermissionsFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002001A)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement GetPermissionsFromDB(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetUsersFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002001B)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CUsers GetUsersFromDB(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetRolesFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002001C)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CRoles GetRolesFromDB(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode GetUsersFromXML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002001D)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CUsers GetUsersFromXML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);

        /// <summary>
        /// Méthode CommitDataObjectsEx
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002001F)]
        public virtual extern bool CommitDataObjectsEx(
            [In, MarshalAs(UnmanagedType.Interface)] 
            RalleRix.CDataObjects DataObjects, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            EvmeVio.IAddon ExtensionModule, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In]
            bool CommitDBModification = true);
        
        /// <summary>
        /// Méthode CommitDataObjects
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020020)]
        public virtual extern bool CommitDataObjects(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CDataObjects DataObjects, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            EvmeVio.IAddon ExtensionModule, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In]
            bool CommitDBModification = true, 
            [In]
            MergedTableUpdateMode UpdateMergedTables = MergedTableUpdateMode.mtumNormal);
        
        /// <summary>
        /// Méthode CommitDesignerObjects
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020021)]
        public virtual extern bool CommitDesignerObjects(
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen.CDesignerObjects DesignerObjects, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            EvmeVio.IAddon ExtensionModule, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string EditSetName = "", 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string EditSetDateTime = "", 
            [In]
            bool ApplyToAll = false, 
            [In]
            MergedTableUpdateMode UpdateMergedTables = MergedTableUpdateMode.mtumNormal);
        
        /// <summary>
        /// Méthode UpdateAddonChanges
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020022)]
        public virtual extern void UpdateAddonChanges(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection);
        
        /// <summary>
        /// Méthode CommitDesignerObjectsFromSystemDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020027)]
        public virtual extern bool CommitDesignerObjectsFromSystemDB(
            [In, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode CommitUsers
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020029)]
        public virtual extern bool CommitUsers(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CUsers Users, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection);
        
        /// <summary>
        /// Méthode CommitPermissions
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002002A)]
        public virtual extern bool CommitPermissions(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Permissions, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection, 
            [In]
            bool CommitImportedEditSet = false);
        
        /// <summary>
        /// Méthode SaveDataObjects2XML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002002B)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement SaveDataObjects2XML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CDataObjects DataObjects, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In]
            bool IsExtensionModule = false);
        
        /// <summary>
        /// Méthode SaveDesignerObjects2XML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002002C)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement SaveDesignerObjects2XML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref BelraRen.CDesignerObjects DesignerObjects, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In]
            bool IsExtensionModule = false);
        
        /// <summary>
        /// Méthode SavePermissions2XML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002002D)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement SavePermissions2XML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Permissions, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode SaveUsersObjects2XML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002002E)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement SaveUsersObjects2XML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CUsers Users, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode CommitQueries
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002002F)]
        public virtual extern bool CommitQueries(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CQueries Queries, 
            [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection);
        
        /// <summary>
        /// Méthode SaveQueries2XML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020030)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement SaveQueries2XML(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CQueries Queries, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode SaveGlobalActions2XML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020032)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement SaveGlobalActions2XML(
            [In, MarshalAs(UnmanagedType.Interface)] 
            RalleRix.CActions Actions, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);

        /// <summary>
        /// Méthode WriteEditSetHeader
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020033)]
        public virtual extern bool WriteEditSetHeader(
            [In, MarshalAs(UnmanagedType.Interface)] 
            MSXML2.IXMLDOMElement Element, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string LastCommit, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string LastCommitUsers, 
            [In]
            EditSetMode Mode, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string DatabaseID);
        
        /// <summary>
        /// Méthode CompactDBBeforeCommit
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020034)]
        public virtual extern void CompactDBBeforeCommit(
            [In]
            EditSetMode Mode, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode CompactDBAfterCommit
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020035)]
        public virtual extern void CompactDBAfterCommit(
            [In]
            EditSetMode Mode, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode Commit
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020036)]
        public virtual extern bool Commit(
            [In, MarshalAs(UnmanagedType.Interface)] 
            RalleRix.CDataObjects DataObjects, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen.CDesignerObjects DesignerObjects, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            RalleRix.CQueries Queries, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            RalleRix.CActions GlobalActions, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            MSXML2.IXMLDOMElement Permissions, 
            [In]
            EditSetMode Mode, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            EvmeVio.IAddon ExtensionModule, 
            [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] 
            ref string LastCommitGUID, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref VBA.Collection UsersToUnBlock, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress, 
            [In]
            MergedTableUpdateMode UpdateMergedTables = MergedTableUpdateMode.mtumAtTheEnd, 
            [In]
            bool CommitImportedEditSet = false);
        
        /// <summary>
        /// Méthode UninstallAddon
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020039)]
        public virtual extern bool UninstallAddon(
            [In, MarshalAs(UnmanagedType.Interface)] 
            EvmeVio.IAddon Addon, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress, 
            [In]
            bool Silent = true);
        
        /// <summary>
        /// Méthode UpdateLastCommitInfo
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002003A)]
        public virtual extern void UpdateLastCommitInfo(
            [In]
            bool IsExtensionModule, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] 
            ref string LastCommitGUID);
        
        /// <summary>
        /// Méthode ExportEditSet
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002003B)]
        public virtual extern bool ExportEditSet(
            [In]
            int hWnd);
        
        /// <summary>
        /// Méthode ImportEditSetFromFile
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002003C)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ImportEditSetFromFile(
            [In, Out, MarshalAs(UnmanagedType.BStr)] 
            ref string FileName, 
            [In, Out, Optional, DefaultParameterValue(false)] 
            ref bool LoginRequired);
        
        /// <summary>
        /// Méthode ImportEditSet
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002003D)]
        public virtual extern bool ImportEditSet(
            [In]
            int hWnd, 
            [In, Out, Optional, DefaultParameterValue(false)] 
            ref bool LoginRequired);
        
        /// <summary>
        /// Méthode ImportAddon
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002003E)]
        public virtual extern bool ImportAddon(
            [In, MarshalAs(UnmanagedType.Interface)] 
            EvmeVio.IAddon Addon, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            [System.Runtime.CompilerServices.IDispatchConstant()] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode CheckCommitRules
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002003F)]
        public virtual extern bool CheckCommitRules(
            [In, MarshalAs(UnmanagedType.BStr)] 
            string EditSetDatabaseID, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string EditSetLastCommit, 
            [In, MarshalAs(UnmanagedType.BStr)] 
            string EditSetLastCommitUsers, 
            [In, Out]
            ref EditSetMode Mode, 
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref VBA.Collection UsersToUnBlock, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode AskForBackup
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020040)]
        public virtual extern bool AskForBackup(
            [In]
            bool CheckCommitSettings);
        
        /// <summary>
        /// Méthode OtherApplicationsOpen
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020041)]
        public virtual extern bool OtherApplicationsOpen();
        
        /// <summary>
        /// Méthode IsApplicationOpen
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020042)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object IsApplicationOpen(
            [In]
            RalleRix.EditionEnum Edition);
        
        /// <summary>
        /// Méthode MergeDataObjectsPermissions
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020047)]
        public virtual extern void MergeDataObjectsPermissions(
            [In, MarshalAs(UnmanagedType.Interface)] 
            RalleRix.CDataObjects SystemDataObjects, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            RalleRix.CDataObjects UserDataObjects);
        
        /// <summary>
        /// Méthode MergeDesignerObjectsPermissions
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020048)]
        public virtual extern void MergeDesignerObjectsPermissions(
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen.CDesignerObjects SystemDesignerObjects, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen.CDesignerObjects UserDesignerObjects, 
            [In]
            bool MergeControlsPermissions = false);
        
        /// <summary>
        /// Méthode TransferControlsPermissions
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020049)]
        public virtual extern void TransferControlsPermissions(
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen._IDesignerObject SourceDesignerObject, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen._IDesignerObject TargetDesignerObject, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen.CControls SourceControls, 
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen.CControls TargetControls);

        /// <summary>
        /// Méthode GetObjectsFromDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002004B)]
        public virtual extern void GetObjectsFromDB(
            [In, Optional, MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CDataObjects DataObjects, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref BelraRen.CDesignerObjects DesignerObjects, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CUsers Users, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CQueries Queries, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CActions GlobalActions, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Permissions);
        
        /// <summary>
        /// Méthode GetObjectsFromXML
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002004C)]
        public virtual extern void GetObjectsFromXML(
            [In, MarshalAs(UnmanagedType.Interface)] 
            MSXML2.IXMLDOMElement Element, 
            [In]
            bool IsSystemDB, 
            [In]
            bool IsSystemObjects, 
            [In]
            bool IsSystemTemplates, 
            [In, Optional, DefaultParameterValue(true)] 
            bool MergeSystemObjects, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CDataObjects DataObjects, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref BelraRen.CDesignerObjects DesignerObjects, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CQueries Queries, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref RalleRix.CActions GlobalActions, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Permissions, 
            [In, Optional, MarshalAs(UnmanagedType.BStr)] 
            string ElementFrameworkVersion);

        /// <summary>
        /// Méthode MergeDataObjectsFromSystemDB
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002004D)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CDataObjects MergeDataObjectsFromSystemDB(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element, 
            [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode MergeDesignerObjectsFromSystemObjects
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002004E)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen.CDesignerObjects MergeDesignerObjectsFromSystemObjects(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element, 
            [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] 
            string ExtensionModuleID, 
            [In, Optional, MarshalAs(UnmanagedType.Interface)] 
            LormeVio.IProgress Progress);
        
        /// <summary>
        /// Méthode MergeDesignerObject
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x6002004F)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen._IDesignerObject MergeDesignerObject(
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen._IDesignerObject UserObject);
        
        /// <summary>
        /// Méthode IsExtensionModuleDesignerObject
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020054)]
        public virtual extern bool IsExtensionModuleDesignerObject(
            [In, MarshalAs(UnmanagedType.Interface)] 
            BelraRen._IDesignerObject DesignerObject);
        
        /// <summary>
        /// Méthode RefreshOptimizationTables
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(0x60020056)]
        public virtual extern bool RefreshOptimizationTables(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] 
            ref SysaFen.CConnection Connection);
        
        /// <summary>
        /// Méthode Execute
        /// </summary>
        [System.Diagnostics.CodeAnalysis.SuppressMessage("xxxCustomRuleSetsxxx", "SA1121:Le type est en double lorsque vous pouvez utiliser le type de mot clé BCL", Justification="C’est la définition de COM Interop.")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Execute(
            [In, Out, MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
}
