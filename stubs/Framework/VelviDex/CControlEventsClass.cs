// Framework stand-in: the events object a form hands each of its bound controls
// (VelviDex.CControlEvents): a control reports a change of its value through it, and the form
// (whoever handles ValueChange) hears of it.
namespace Tordezo.Stubs.Framework
{
    public class CControlEventsClass : VelviDex.CControlEvents
    {
        public event VelviDex.__CControlEvents_ValueChangeEventHandler ValueChange;

        public void RaiseValueChange(ref object Control)
        {
            if (ValueChange != null)
                ValueChange(ref Control);
        }

        #region Declared by the interfaces, not called: they throw
        void global::VelviDex._CControlEvents.RaiseEndFadeFx(ref global::System.Object Control) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseValidate(global::System.String DataField) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseRequestDataSource(global::System.String DataSource, global::System.String TargetMemberName, global::System.String Criterias, ref global::EvmeVio.IDataSource DataSourceObject) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseKeyDown(ref global::System.Int16 KeyCode, global::System.Int16 ShiftState) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseLockNotifications(global::System.Boolean Value) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseShowAssociatedForm(global::System.String FormID) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseValidateValue(global::System.Object Value, global::EvmeVio.DataTypeEnum DataType, global::System.Int32 MaxDecimalPart, global::System.Boolean IsFinalValue, global::System.Boolean RoundValueAsNeeded, ref global::System.Boolean Result) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseRequestFoundationHelper(ref global::EvmeVio.IFoundationHelper FoundationHelper) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseExecuteAction(global::System.Object Control, global::System.Object Action, ref global::System.Boolean Result) { throw new global::System.NotImplementedException(); }
        void global::VelviDex._CControlEvents.RaiseLaunchAddFieldWizard(ref global::System.String Section) { throw new global::System.NotImplementedException(); }
        event global::VelviDex.__CControlEvents_EndFadeFxEventHandler global::VelviDex.__CControlEvents_Event.EndFadeFx { add { } remove { } }
        event global::VelviDex.__CControlEvents_ValidateEventHandler global::VelviDex.__CControlEvents_Event.Validate { add { } remove { } }
        event global::VelviDex.__CControlEvents_RequestDataSourceEventHandler global::VelviDex.__CControlEvents_Event.RequestDataSource { add { } remove { } }
        event global::VelviDex.__CControlEvents_KeyDownEventHandler global::VelviDex.__CControlEvents_Event.KeyDown { add { } remove { } }
        event global::VelviDex.__CControlEvents_LockNotificationsEventHandler global::VelviDex.__CControlEvents_Event.LockNotifications { add { } remove { } }
        event global::VelviDex.__CControlEvents_ShowAssociatedFormEventHandler global::VelviDex.__CControlEvents_Event.ShowAssociatedForm { add { } remove { } }
        event global::VelviDex.__CControlEvents_ValidateValueEventHandler global::VelviDex.__CControlEvents_Event.ValidateValue { add { } remove { } }
        event global::VelviDex.__CControlEvents_RequestFoundationHelperEventHandler global::VelviDex.__CControlEvents_Event.RequestFoundationHelper { add { } remove { } }
        event global::VelviDex.__CControlEvents_ExecuteActionEventHandler global::VelviDex.__CControlEvents_Event.ExecuteAction { add { } remove { } }
        event global::VelviDex.__CControlEvents_LaunchAddFieldWizardEventHandler global::VelviDex.__CControlEvents_Event.LaunchAddFieldWizard { add { } remove { } }
        #endregion
    }
}
