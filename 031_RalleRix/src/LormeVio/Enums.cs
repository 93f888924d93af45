using System;

using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// Defines the action to perform on the cache.
  /// </summary>
  [Guid("991C120E-0B7E-4C07-AC17-01D172587C0A")]
  public enum CacheTypeEnum {
    /// <summary>
    /// Persistent cache type.
    /// </summary>
    ctPersistent = 0,
    /// <summary>
    /// Volatile cache type.
    /// </summary>
    ctVolatile = 1,
  }

  /// <summary>
  /// Defines the type of connection that was detected.
  /// </summary>
  [Guid("D56C76DB-A2CC-4BB2-802F-CF307AB4CCD2")]
  public enum EConnectionType {
    /// <summary>
    /// Modem connection.
    /// </summary>
    eConnectionType_Modem = 1,
    /// <summary>
    /// Lan connection.
    /// </summary>
    eConnectionType_Lan = 2,
    /// <summary>
    /// Proxy server connection.
    /// </summary>
    eConnectionType_Proxy = 3,
    /// <summary>
    /// Not connected.
    /// </summary>
    eConnectionType_NotConnected = 4,
  }

  /// <summary>
  /// Internet connection error codes.
  /// </summary>
  [Guid("1A4A69EF-4480-45A8-A031-B91D066A0BA7")]
  public enum EErrInternetConnection {
    /// <summary>
    /// Specified work mode is not valid.
    /// </summary>
    eErrInternetConnection_InvalidWorkMode = unchecked((int)0x80044525),
    /// <summary>
    /// Cannot set options.
    /// </summary>
    eErrInternetConnection_CannotSetOption = unchecked((int)0x80044526),
    /// <summary>
    /// Component failure.
    /// </summary>
    eErrInternetConnection_ComponentFailure = unchecked((int)0x80044527),
  }

  /// <summary>
  /// Defines the work mode to use in the internet.
  /// </summary>
  [Guid("7A3F25B4-16B4-47E2-9E27-455B7B739792")]
  public enum EWorkMode {
    /// <summary>
    /// The user works offline.
    /// </summary>
    eWorkMode_Offline = 1,
    /// <summary>
    /// The user works online.
    /// </summary>
    eWorkMode_Online = 2,
  }

  /// <summary>
  /// Defines the event log type.
  /// </summary>
  [Guid("69BAD12C-B0EE-4E61-B37A-B444C9C7427C")]
  public enum EventLogTypeEnum {
    /// <summary>
    /// Indicates that the specified operation has succeeded.
    /// </summary>
    eltSuccess = 0,
    /// <summary>
    /// Indicates that an error has been generated.
    /// </summary>
    eltError = 1,
    /// <summary>
    /// Indicates that a warning has been generated.
    /// </summary>
    eltWarning = 2,
    /// <summary>
    /// Indicates that an informational message has been generated.
    /// </summary>
    eltInformation = 4,
    /// <summary>
    /// Indicates that an access to a system resource was successful.
    /// </summary>
    eltAuditSuccess = 8,
    /// <summary>
    /// Indicates that an access to a system resource has failed.
    /// </summary>
    eltAuditFailure = 10,
  }

  /// <summary>
  /// Defines the method invoking logic for the component.
  /// </summary>
  [Guid("7FEAF273-F31E-44B1-88E8-BEC5FA44CAA3")]
  public enum InvokeCallEnum {
    /// <summary>
    /// Specifies the member is being invoked as a property read.
    /// </summary>
    icPropGet = unchecked((int) 0x00000002),
    /// <summary>
    /// Specifies the member is being invoked through a property value assignment.
    /// </summary>
    icPropLet = unchecked((int) 0x00000004),
    /// <summary>
    /// Specifies the member is being invoked through a property reference assignment.
    /// </summary>
    icPropSet = unchecked((int) 0x00000008),
    /// <summary>
    /// Specifies the member is being invoked as a method.
    /// </summary>
    icMethod = unchecked((int) 0x00000001),
  }

  /// <summary>
  /// Defines the locale info types to get using GetLocaleInfo API function.
  /// </summary>
  [Guid("9B62EE79-F5C6-4B1E-AB41-C67CD0121C85")]
  public enum LocaleInfoTypeEnum {
    /// <summary>
    /// Time format.
    /// </summary>
    litTimeFormat = 0x00001003,
    /// <summary>
    /// Local monetary symbol (e.g. $)
    /// </summary>
    litMonetarySymbol = 0x00000014,
    /// <summary>
    /// Decimal separator for numbers.
    /// </summary>
    litDecimalSeparator = 0x0000000E,
    /// <summary>
    /// Decimal separator for monetary values.
    /// </summary>
    litMonetaryDecimalSeparator = 0x00000016,
    /// <summary>
    /// Character thousand separator for numbers.
    /// </summary>
    litThousandSeparator = 0x0000000F,
    /// <summary>
    /// Character thousand separator that groups thousands for monetary values.
    /// </summary>
    litMonetaryThousandSeparator = 0x00000017,
    /// <summary>
    /// List separator.
    /// </summary>
    litListSeparator = 0x0000000C,
  }

  /// <summary>
  /// Defines the scroll bars displayed on a control.
  /// </summary>
  [Guid("599CDFF6-A019-4ED1-B8EE-C83610C5901E")]
  public enum ScrollBarConstantsEnum {
    /// <summary>
    /// Horizontal scroll bar.
    /// </summary>
    sbcHorizontal = 0,
    /// <summary>
    /// Vertical scroll bar.
    /// </summary>
    sbcVertical = 1,
  }

  /// <summary>
  /// Defines the orientation of the scroll bars.
  /// </summary>
  [Guid("672C5124-0CE4-4950-A1B4-EC046720CEBC")]
  public enum ScrollBarOrientationEnum {
    /// <summary>
    /// Horizontal scrolling.
    /// </summary>
    sboHorizontal = 0,
    /// <summary>
    /// Vertical scrolling.
    /// </summary>
    sboVertical = 1,
    /// <summary>
    /// Both horizontal and vertical scrolling.
    /// </summary>
    sboBoth = 2,
  }

  /// <summary>
  /// Defines the nonvirtual identifier (CSIDL) values from well-known system folders locations used within the shell.
  /// </summary>
  [Guid("E1E3D427-6C75-49A0-AAE3-1F6F0FEFD108")]
  public enum ShellSpecialFolder {
    /// <summary>
    /// The file system directory used to store administrative tools for an individual user.
    /// </summary>
    ssfAdminTools = 0x00000030,
    /// <summary>
    /// The file system directory containing administrative tools for all users of the computer.
    /// </summary>
    ssfCommonAdminTools = 0x0000002f,
    /// <summary>
    /// The directory used to store application data (roaming).
    /// </summary>
    ssfAppData = 0x0000001a,
    /// <summary>
    /// The file system directory containing application data for all users.
    /// </summary>
    ssfCommonAppData = 0x00000023,
    /// <summary>
    /// The file system directory containing documents that are common to all users.
    /// </summary>
    ssfCommonDocuments = 0x0000002e,
    /// <summary>
    /// The file system directory that serves as a common repository for Internet cookies.
    /// </summary>
    ssfCookies = 0x00000021,
    /// <summary>
    /// The file system directory that serves as a common repository for Internet history items.
    /// </summary>
    ssfHistory = 0x00000022,
    /// <summary>
    /// The file system directory that serves as a common repository for temporary Internet files.
    /// </summary>
    ssfInternetCache = 0x00000020,
    /// <summary>
    /// The file system directory that serves as a data repository for local (nonroaming) applications.
    /// </summary>
    ssfLocalAppData = 0x0000001c,
    /// <summary>
    /// The file system directory that serves as a common repository for image files.
    /// </summary>
    ssfMyPictures = 0x00000027,
    /// <summary>
    /// The My Documents folder.
    /// </summary>
    ssfPersonal = 0x00000005,
    /// <summary>
    /// The Program Files folder.
    /// </summary>
    ssfProgramFiles = 0x00000026,
    /// <summary>
    /// The common program files directory.
    /// </summary>
    ssfProgramFilesCommon = 0x0000002b,
    /// <summary>
    /// The Windows System folder.
    /// </summary>
    ssfSystem = 0x00000025,
    /// <summary>
    /// The Windows directory.
    /// </summary>
    ssfWindows = 0x00000022,
    /// <summary>
    /// The Windows directory or SYSROOT. This corresponds to the %windir% or %SYSTEMROOT% environment variables.
    /// </summary>
    ssfWindowsFixed = 0x00000024,
    /// <summary>
    /// The file system directory that corresponds to the user's Startup program group. The system starts these programs whenever a user logs on.
    /// </summary>
    ssfStartUp = 0x00000007,
    /// <summary>
    /// The file system directory that corresponds to the Startup program group for all users.
    /// </summary>
    ssfCommonStartUp = 0x00000018,
  }

  /// <summary>
  /// Defines the shell verb to perform on an item.
  /// </summary>
  [Guid("A4A7C222-99AF-49DC-A105-1687212B27A7")]
  public enum ShellVerbEnum {
    /// <summary>
    /// Opens the item.
    /// </summary>
    sveOpen = 0,
  }

  /// <summary>
  /// Defines the orientation of the splitter, which might be horizontal or vertical.
  /// </summary>
  [Guid("5ABEFD68-0E38-44F1-88D2-01A4C509D11D")]
  public enum SplitterOrientation {
    /// <summary>
    /// Splitter is horizontally oriented.
    /// </summary>
    soHorizontal = 1,
    /// <summary>
    /// Splitter is vertically oriented.
    /// </summary>
    soVertical = 2,
  }

  /// <summary>
  /// Defines the panel of the splitter.
  /// </summary>
  [Guid("01211F6E-54A2-43A3-8A51-AFE11D18E2EA")]
  public enum SplitterPanel {
    /// <summary>
    /// Left or top panel, regarding the orientation set inside the splitter.
    /// </summary>
    spLeftOrTopPanel = 1,
    /// <summary>
    /// Right or bottom panel, regarding the orientation set inside the splitter.
    /// </summary>
    spRightOrBottomPanel = 2,
  }

  /// <summary>
  /// Defines a specific Desktop Properties dialog page to display to the user.
  /// </summary>
  [Guid("20F5F540-9109-48B7-BE14-2F8AEA7BFA50")]
  public enum WindowsDeskPanelEnum {
    /// <summary>
    /// System background.
    /// </summary>
    DP_Background = 0,
    /// <summary>
    /// System screen saver.
    /// </summary>
    DP_ScreenSaver = 1,
    /// <summary>
    /// Appearance.
    /// </summary>
    DP_Appearance = 2,
    /// <summary>
    /// Display settings.
    /// </summary>
    DP_Settings = 3,
  }

  /// <summary>
  /// Defines the regional settings panel page to display on the user interface.
  /// </summary>
  [Guid("2B8F2A14-259A-4A0D-BA44-33C032C51151")]
  public enum WindowsIntlPanelEnum {
    /// <summary>
    /// Regional settings.
    /// </summary>
    DP_RegionalSettings = 0,
    /// <summary>
    /// Input Locales (languages).
    /// </summary>
    DP_Languages = 1,
    /// <summary>
    /// Advanced custom properties.
    /// </summary>
    DP_Advanced = 2,
  }
}
