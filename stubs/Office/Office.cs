// Declarations standing in for Office's command bars (Microsoft.Office.Core), which no package
// serves: the interfaces and enums that 013_TordezoAccountingAddinsOutlook and the event glue of
// 018_MicrosoftOffice use, with only the members they use. A managed Outlook stand-in implements them
// (a command bar as a toolbar, a popup as a drop-down).
using System.Collections;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Core
{
    public interface CommandBars : _CommandBarsEvents_Event, IEnumerable
    {
        CommandBar Add([Optional] object Name, [Optional] object Position, [Optional] object MenuBar, [Optional] object Temporary);
    }

    public interface CommandBar
    {
        string Name { get; set; }
        CommandBarControls Controls { get; }
        MsoBarProtection Protection { get; set; }
        bool Visible { get; set; }
        void Delete();
    }

    public interface CommandBarControls : IEnumerable
    {
        int Count { get; }
        CommandBarControl this[object Index] { get; }
        CommandBarControl Add([Optional] object Type, [Optional] object Id, [Optional] object Parameter, [Optional] object Before, [Optional] object Temporary);
    }

    public interface CommandBarControl
    {
        string Caption { get; set; }
        string Tag { get; set; }
        string Parameter { get; set; }
        bool Visible { get; set; }
        bool Enabled { get; set; }
        bool BeginGroup { get; set; }
        void Delete([Optional] object Temporary);
    }

    public interface CommandBarButton : CommandBarControl, _CommandBarButtonEvents_Event
    {
        MsoButtonStyle Style { get; set; }
        int FaceId { get; set; }
        object Picture { get; set; }
        object Mask { get; set; }
    }

    public interface CommandBarPopup : CommandBarControl
    {
        CommandBarControls Controls { get; }
        void Execute();
    }

    public interface CommandBarComboBox : CommandBarControl, _CommandBarComboBoxEvents_Event
    {
    }

    public interface CustomTaskPane { }

    public enum MsoControlType { msoControlButton, msoControlPopup }
    public enum MsoBarPosition { msoBarLeft, msoBarTop }
    public enum MsoButtonStyle { msoButtonCaption, msoButtonIconAndCaption }
    [System.Flags]
    public enum MsoBarProtection { msoBarNoCustomize = 1 }
}
