// Framework stand-in: GarreZo.CUtils, the Automation Manager server's update flag
// (EltaTixServers.UpdateRequired) in the open database.
using System;

namespace GarreZo
{
    public class CUtilsClass : CUtils
    {
        public bool IsServerUpdateRequired(int ServerID)
        {
            object value = CAutoTaskClass.Connection.Scalar("SELECT UpdateRequired FROM EltaTixServers WHERE ID = @p1", ServerID);
            return value != null && !(value is DBNull) && Convert.ToBoolean(value);
        }

        public void SetServerUpdateRequired(int ServerID, bool Value)
        {
            CAutoTaskClass.Connection.NonQuery("UPDATE EltaTixServers SET UpdateRequired = @p1 WHERE ID = @p2", Value, ServerID);
        }
    }
}
