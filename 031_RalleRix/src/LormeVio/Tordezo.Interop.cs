/*
 * Lets managed code subscribe to a COM object's Hide event, and declares several COM classes, two
 * event delegates and four enums for managed use. The event provider finds the source's connection
 * point the first time a handler is added. Each add passes a new sink helper to Advise, and the
 * source later calls Hide on that sink, which forwards the call to the handler stored in it.
 * Removing a handler unadvises the first sink that holds it, and removing the last sink releases
 * the connection point so that a later add starts over. The imported classes have no managed
 * bodies; the runtime forwards their extern methods to the COM object named by each class Guid.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EvmeVio;
using LormeVio;
using MSXML2;
using RalleRix;
using GarnoVo;
using BelraRen;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

namespace LormeVio
{
  /// <summary>
  /// Sink object handed to Advise. ClassInterface None means COM sees only the implemented
  /// __CMSAgent interface, and FHidden keeps the class out of type library browsers.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class __CMSAgent_SinkHelper : __CMSAgent
  {
    /// <summary>
    /// Assigned by add_Hide only after Advise returns; while it is null, incoming Hide calls do
    /// nothing.
    /// </summary>
    public __CMSAgent_HideEventHandler m_HideDelegate;
    /// <summary>
    /// Cookie returned by Advise. remove_Hide needs it to pass to Unadvise.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// Called by the event source. The null check covers any Hide that arrives after Advise but
    /// before add_Hide assigns the delegate.
    /// </summary>
    public void Hide(HideCause param0)
    {
      if (this.m_HideDelegate == null)
        return;
      this.m_HideDelegate(param0);
    }

    /// <summary>
    /// Internal, so only code in this assembly creates sinks.
    /// </summary>
    internal __CMSAgent_SinkHelper()
    {
      this.m_dwCookie = 0;
      this.m_HideDelegate = null;
    }
  }
}

namespace LormeVio
{
  internal sealed partial class __CMSAgent_EventProvider : __CMSAgent_Event, IDisposable
  {
    /// <summary>
    /// Set by the constructor and read only by Init.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// One sink per successful add, in the order of the adds; null again after the last removal.
    /// </summary>
    private ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Null until the first add and again after the last removal, which makes the next add run
    /// Init.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Looks up the connection point for the IID and always replaces the sink list with a new empty
    /// one, so it runs only while m_ConnectionPoint is null.
    /// </summary>
    private void Init()
    {
      IConnectionPoint iconnectionPoint = null;
      // The IID is built from the 16 bytes in Guid's byte-array order.
      Guid IID_IDynEditCMSAgentEventDisp = new Guid(new byte[16]{ 37, 102, 13, 148, 221, 188, 34, 66, 132, 146, 104, 34, 165, 254, 197, 86 });
      this.m_ConnectionPointContainer.FindConnectionPoint(ref IID_IDynEditCMSAgentEventDisp, out iconnectionPoint);
      this.m_ConnectionPoint = iconnectionPoint;
      this.m_aEventSinkHelpers = new ArrayList();
    }

    /// <summary>
    /// Adding the same handler twice advises two sinks, so the handler runs twice per Hide and
    /// needs two removes.
    /// </summary>
    public void add_Hide(__CMSAgent_HideEventHandler handler)
    {
      // Both add_Hide and remove_Hide lock on this instance, so the list and the connection point
      // change under one lock.
      Monitor.Enter(this);
      try
      {
        if (this.m_ConnectionPoint == null)
          this.Init();
        __CMSAgent_SinkHelper cmsAgentSinkHelper = new __CMSAgent_SinkHelper();
        int pdwCookie = 0;
        // Advise comes before the cookie and delegate are set; if it throws, nothing is added to
        // the list.
        this.m_ConnectionPoint.Advise(cmsAgentSinkHelper, out pdwCookie);
        cmsAgentSinkHelper.m_dwCookie = pdwCookie;
        cmsAgentSinkHelper.m_HideDelegate = handler;
        // The list keeps each sink reachable and holds the cookie that remove_Hide will need.
        this.m_aEventSinkHelpers.Add(cmsAgentSinkHelper);
      }
      finally
      {
        Monitor.Exit(this);
      }
    }

    public void remove_Hide(__CMSAgent_HideEventHandler handler)
    {
      Monitor.Enter(this);
      try
      {
        if (this.m_aEventSinkHelpers == null)
          return;
        // count is taken before RemoveAt. The check further down therefore reads the size before
        // removal, and a count of 1 means the list is now empty.
        int count = this.m_aEventSinkHelpers.Count;
        int index = 0;
        if (0 >= count)
          return;
        // Stops at the first helper whose delegate equals handler, so a handler added twice needs
        // one remove per add, and each remove unadvises only one cookie. A handler that was never
        // added leaves the list and connection untouched.
        while (!(this.m_aEventSinkHelpers[index] is __CMSAgent_SinkHelper cmsAgentSinkHelper) || cmsAgentSinkHelper.m_HideDelegate == null || !cmsAgentSinkHelper.m_HideDelegate.Equals(handler))
        {
          ++index;
          if (index >= count)
            return;
        }
        // The loop ends only at an index whose item matched as a sink helper, so this cast
        // succeeds.
        __CMSAgent_SinkHelper removedSinkHelper = (__CMSAgent_SinkHelper) this.m_aEventSinkHelpers[index];
        this.m_aEventSinkHelpers.RemoveAt(index);
        // Unadvises only the cookie of the removed sink; the other sinks stay advised.
        this.m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
        // Example: with 3 sinks, one remove returns here with 2 left. With 1 sink, the code goes
        // on to release the connection point.
        if (count > 1)
          return;
        // Releases the runtime wrapper of the connection point, and the two fields are cleared so
        // that the next add calls Init again.
        Marshal.ReleaseComObject(this.m_ConnectionPoint);
        this.m_ConnectionPoint = null;
        this.m_aEventSinkHelpers = null;
      }
      finally
      {
        Monitor.Exit(this);
      }
    }

    /// <summary>
    /// container must be the COM object that raises the events and must implement
    /// IConnectionPointContainer, or the cast throws here.
    /// </summary>
    public __CMSAgent_EventProvider(object container) => this.m_ConnectionPointContainer = (IConnectionPointContainer) container;

    public void Dispose()
    {
      // Both fields are passed by ref, so the call can replace them.
      global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
      GC.SuppressFinalize(this);
    }
        /// <summary>
        /// Explicit event for __CMSAgent_Event that routes add and remove to add_Hide and
        /// remove_Hide.
        /// </summary>
        event __CMSAgent_HideEventHandler __CMSAgent_Event.Hide { add { add_Hide(value); } remove { remove_Hide(value); } }
  }
}

namespace GarnoVo
{
  /// <summary>
  /// Imported COM class: the Guid is its class id, and FCanCreate lets it be created. Each extern
  /// method with InternalCall and Runtime has no managed body; the runtime makes the COM call.
  /// </summary>
  [Guid("AD64D6C6-293F-403D-A8B5-8486D243AFC3")]
  [ComImport]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ClassInterface(ClassInterfaceType.None)]
  public class CProFeaturesClass : _CProFeatures, CProFeatures, LormeVio._IXMLSerializable, RalleRix._IAction
  {
    /// <summary>
    /// The element goes in and out by ref, and the method also returns an element.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In] LormeVio.CProperties Properties);

    /// <summary>
    /// Both parameters are optional. AutoCompleted defaults to false and is read back after the
    /// call, and an omitted Properties takes its default from IDispatchConstant.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [Optional, MarshalAs(UnmanagedType.Interface), In, IDispatchConstant] LormeVio.CProperties Properties);
  }
}

namespace BelraRen
{
  /// <summary>
  /// Not visible to COM; its handler receives the menu items of the advanced features menu.
  /// </summary>
  [ComVisible(false)]
  public delegate void __CForm_AdvancedFeaturesMenuCreatedEventHandler([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CMenuItems MenuItems);
}

namespace BelraRen
{
  /// <summary>
  /// Not visible to COM; its handler receives a single clicked menu item.
  /// </summary>
  [ComVisible(false)]
  public delegate void __CForm_AdvancedFeaturesMenuItemClickEventHandler([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CMenuItem MenuItem);
}

namespace RalleRix
{
  /// <summary>
  /// Imported COM class with fixed DispIds, so late-bound callers reach the same methods by number.
  /// </summary>
  [Guid("93D9BA87-197D-491B-ABB5-F462DA6A38DC")]
  [ComImport]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ClassInterface(ClassInterfaceType.None)]
  public class CExtensionModuleClass : _CExtensionModule, CExtensionModule, LormeVio._IXMLSerializable
  {
    [DispId(1610809367)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern bool Deserialize([MarshalAs(UnmanagedType.BStr), In] string XML);

    [DispId(1610809368)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern bool ValidateXMLContents([MarshalAs(UnmanagedType.Interface), In] IXMLDOMElement Element);

    [DispId(1610809369)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void IncrementRevision();

    /// <summary>
    /// All three arguments are optional and passed in and out. When a caller omits them, the values
    /// -1, false and false go in, and the callee's values can be read back afterwards.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610809370)]
    public virtual extern bool ValidateUserLicense([In, Out, Optional, DefaultParameterValue(-1)] ref int DaysLeft, [Optional, In, Out, DefaultParameterValue(false)] ref bool SourceAccess, [Optional, In, Out, DefaultParameterValue(false)] ref bool AddOnOwner);

    /// <summary>
    /// GUID and PrivateKey go in as BSTRs; the last three arguments are in/out and may be changed
    /// by the call.
    /// </summary>
    [DispId(1610809371)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void ReturnPluginAccessData([MarshalAs(UnmanagedType.BStr), In] string GUID, [MarshalAs(UnmanagedType.BStr), In] string PrivateKey, [In, Out] ref DateTime ExpirationDate, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string PluginType, [In, Out] ref bool CheckTrialDayLeft);

    [DispId(1610809373)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern int RetrieveDaysLeft();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
  }
}

namespace RalleRix
{
  /// <summary>
  /// Imported COM class with three validation methods at fixed DispIds.
  /// </summary>
  [Guid("CBEE3942-62B7-4D37-8DF5-6904B33FAC47")]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class CLangTagValidatorHelperClass : _CLangTagValidatorHelper, CLangTagValidatorHelper
  {
    /// <summary>
    /// ValidateWithDatabase defaults to false when omitted.
    /// </summary>
    [DispId(1610809347)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern bool Validate([MarshalAs(UnmanagedType.BStr), In] string Value, [In] bool ValidateWithDatabase = false);

    /// <summary>
    /// Contrl is marshaled as IDispatch by ref, so the call may hand back a different object.
    /// </summary>
    [DispId(1610809348)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern bool SetEmptyLangTag([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object Contrl, [In] bool ReplaceOldXMLTag = false);

    /// <summary>
    /// Returns a plain object, so callers must check its runtime type.
    /// </summary>
    [DispId(1610809349)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern object DoFullValidation([MarshalAs(UnmanagedType.BStr), In] string Value, [In] bool UserMsgBox = true);
  }
}

namespace RalleRix
{
  /// <summary>
  /// Imported COM class implementing both permission interfaces and XML serialization.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("4E157AEE-8C7C-4720-A264-0FB1DFA25804")]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  public class CPermissionClass : _CPermission, CPermission, EvmeVio._IPermission, LormeVio._IXMLSerializable
  {
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern EvmeVio.IPermission GetClone();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
  }
}

namespace RalleRix
{
  /// <summary>
  /// Imported COM permission collection.
  /// </summary>
  [Guid("8A2F30C9-D55A-4C11-B04D-396F921DC148")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  public class CPermissionsClass : _CPermissions, CPermissions, EvmeVio._IPermissions, LormeVio._IXMLSerializable
  {
    /// <summary>
    /// SpecialName marks this as the getter of an indexed ItemByIndex property.
    /// </summary>
    [SpecialName]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern EvmeVio.IPermission get_ItemByIndex([In] int Index);

    /// <summary>
    /// FRestricted hides this method from type library browsers; the runtime maps the COM
    /// enumerator to IEnumerator, which lets foreach work.
    /// </summary>
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern IEnumerator GetEnumerator();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void Add([MarshalAs(UnmanagedType.Interface), In] EvmeVio.IPermission Permission);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void Remove([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void SetPermission([MarshalAs(UnmanagedType.BStr), In] string PermissionGUID, [MarshalAs(UnmanagedType.BStr), In] string UserGUID, [In] EvmeVio.AccessValueEnum Access);

    /// <summary>
    /// UserGUID is optional, and the result is typed as the EvmeVio interface.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern EvmeVio.IPermissions GetClone([MarshalAs(UnmanagedType.BStr), In, Optional] string UserGUID);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
  }
}

namespace RalleRix
{
  /// <summary>
  /// The enum values cross COM as integers, so these numbers must stay as they are.
  /// </summary>
  [Guid("064398CB-9CC2-4DAA-98D3-9994267F7367")]
  public enum DesignerEditionEnum
  {
    deUnlicensed = 0,
    dePersonal = 1,
    dePro = 2,
  }
}

namespace RalleRix
{
  /// <summary>
  /// Values 0 to 5 are passed across COM as integers.
  /// </summary>
  [Guid("053B4166-085B-4C8A-B7DE-40AEC347F6D2")]
  public enum LanguageIDEnum
  {
    liUser = 0,
    liEnglishUS = 1,
    liFrench = 2,
    liEnglishAustralian = 3,
    liSpanish = 4,
    liEnglishCanadian = 5,
  }
}

namespace RalleRix
{
  /// <summary>
  /// Only two levels; 0 is the default.
  /// </summary>
  [Guid("96FF6EEB-F997-438F-AEFE-8CEF65AF38F5")]
  public enum UserLevelEnum
  {
    ulDefault = 0,
    ulAdmin = 1,
  }
}

namespace RalleRix
{
  /// <summary>
  /// -1 is the only negative value and lies outside the 0 to 3 range of the other members.
  /// </summary>
  [Guid("980415DF-70ED-492E-BCC2-F8B46AE0351A")]
  public enum UserTypeEnum
  {
    utUndefined = -1,
    utNTUser = 0,
    utNTGroup = 1,
    utTordezo = 2,
    utBuiltIn = 3,
  }
}
