/*
 * Wraps COM automation task objects for package import and export. It converts tasks to and from
 * byte arrays through their XML form, reads a task's name and GUID, checks import permissions and
 * availability, and notifies servers about a task. Methods release the COM objects they create
 * once done. Several methods catch failures and return null, false or empty strings instead.
 */
using System;
using System.Runtime.InteropServices;

using GarreZo;
using LormeVio;

using Tordezo.Foundation;

namespace Tordezo.Extensibility.Packages
{
    public static class AutoTasksHelper
    {
        public static void NotifyServers(CAutoTask autoTask)
        {
            // Servers are loaded and notified only when the task lists at least one server. The
            // list itself is released in either case.
            VBA.Collection serversList = autoTask.GetServerList();
            if(serversList != null && serversList.Count() > 0)
            {
                CServers servers = new CServersClass();
                servers.Load();
                servers.NotifyServers(serversList);
                if (Marshal.IsComObject(servers)) Marshal.ReleaseComObject(servers);
            }
            if (Marshal.IsComObject(serversList)) Marshal.ReleaseComObject(serversList);
        }

        /// <summary>
        /// Checks to see if an autotask can be imported in the system. This method
        /// basically mimics the CAutoTask.Validate() functionality, which can only
        /// be used in the application's context by the framework.
        /// </summary>
        public static bool CanImportAutoTask(CAutoTask autoTask, out string message)
        {
            RalleRix.CDataObject dataObject;
            RalleRix.CUser user = Instances.Application.Security.CurrentUser;
            bool success = false;
            EvmeVio.CGlobal global = new EvmeVio.CGlobalClass();
            message = string.Empty;
            try
            {
                // Creation is allowed unless the config value is exactly "0", so the default "-1"
                // allows it when the setting is missing. System tasks skip this switch.
                if (Convert.ToString(Instances.Application.Config.GetProperty("AllowAutoTaskCreation", "-1")) != "0" || autoTask.System)
                {
                    // A task without a data object is checked against system-wide permissions,
                    // group first and then personal. Otherwise the check runs on the data object's
                    // header section, and a data object that is not found fails with a message.
                    if (string.IsNullOrEmpty(autoTask.DataObjectID))
                    {
                        success = Instances.Application.Security.CheckSystemAccess(global.PERMISSION_CREATE_GROUP_AUTOTASK, user.GUID) ||
                            Instances.Application.Security.CheckSystemAccess(global.PERMISSION_CREATE_PERSONAL_AUTOTASK, user.GUID);
                        if (!success)
                            message = Lang.GetText(118, "AutoTask");
                    }
                    else
                    {
                        dataObject = Instances.Application.BusinessObjectsUtils.GetDataObject(autoTask.DataObjectID);
                        if (dataObject == null)
                            message = Lang.GetText(117, "AutoTask");
                        else
                        {
                            if (Instances.Application.Security.CheckSectionAccess(dataObject.Sections.Header, global.PERMISSION_CREATE_GROUP_AUTOTASK, user.GUID))
                                success = true;
                            else
                            {
                                success = Instances.Application.Security.CheckSectionAccess(dataObject.Sections.Header, global.PERMISSION_CREATE_PERSONAL_AUTOTASK, user.GUID);
                                if (!success)
                                    message = Lang.GetText(118, "AutoTask");
                            }
                        }
                    }
                }
                else
                    message = (string)Instances.Application.Config.GetProperty("AllowAutomationManagerMessage", Lang.GetText(118, "AutoTask"));
            }
            catch
            {
                // Any exception denies the import. The message keeps whatever was set before the
                // failure, which may be empty.
                success = false;
            }
            finally
            {
                // Runs on every path, so the permission-constant object is always released.
                if (Marshal.IsComObject(global)) Marshal.ReleaseComObject(global);
            }
            return success;
        }

        public static bool IsAutoTaskAvailable(CAutoTask autoTask)
        {
            // When this setting is on, every task counts as available. Otherwise a task is
            // available if it has no categories or at least one available category.
            if ((bool)Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasOldAutoTask))
                return true;
            else
            {
                if (autoTask.Categories.Count == 0)
                    return true;
            
                foreach (RalleRix.CCategory category in autoTask.Categories)
                    if (category.IsAvailable())
                        return true;
                return false;
            }
        }

        public static byte[] GetAutoTaskDataFromDB(int id)
        {
            CAutoTasks autoTasks = new CAutoTasksClass();
            byte[] data = null;
            try
            {
                // Returns null when the load reports failure or anything throws.
                if (autoTasks.Load(id))
                {
                    // The COM collection is one-based, so index 1 is the first loaded task.
                    CAutoTask autoTask = autoTasks[1];
                    data = Utils.GetDataFromString(autoTask.SaveToXML());
                }
            }
            catch
            { }
            finally
            {
                if (Marshal.IsComObject(autoTasks)) Marshal.ReleaseComObject(autoTasks);
            }
            return data;
        }

        public static CAutoTask GetAutoTaskFromData(byte[] data)
        {
            string szAutoTask = Utils.GetStringFromData(data,false);
            CAutoTask result = new CAutoTaskClass();
            // Returns null if the XML does not load. Callers own the returned COM object and must
            // release it, as GetAutoTaskInfoFromData does.
            if (result.LoadFromXML(szAutoTask))
                return result;
            return null;
        }

        public static void GetAutoTaskInfoFromData(byte[] data, out string guid, out string description)
        {
            description = string.Empty;
            guid = string.Empty;
            CAutoTask autoTask = GetAutoTaskFromData(data);
            if(autoTask != null)
            {
                try
                {
                    if(autoTask != null)
                    {
                        // If reading either property throws, both outputs fall back to empty
                        // strings.
                        description = autoTask.NameXml;
                        guid = autoTask.Guid;
                    }
                }
                catch
                {
                    description = string.Empty;
                    guid = string.Empty;
                }
                finally
                {
                    // The task was created by GetAutoTaskFromData, so this method owns it and
                    // releases it.
                    if (Marshal.IsComObject(autoTask)) Marshal.ReleaseComObject(autoTask);
                }
            }
        }
    }
}
