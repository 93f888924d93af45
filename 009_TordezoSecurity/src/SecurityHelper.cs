/*
 * Exposes two COM-visible entry points that each open a modal Windows Forms dialog and return true
 * only when the dialog closes with OK. One opens the security management dialog for the supplied
 * data and designer objects and also passes back the dialog's LoginRequired flag. The other splits
 * a pipe-delimited permission list and opens a permission assignment dialog, choosing the
 * constructor by the kind of securable object.
 */
using System;
using System.Runtime.InteropServices;

using EvmeVio;
using RalleRix;
using BelraRen;

namespace Tordezo.Security
{
	[ComVisible(true),
	Guid("72A4215F-0D4B-41B4-A218-54984E2A669D"),
	ProgId("Tordezo.Security.SecurityHelper.11")]
	public class SecurityHelper
	{
        public bool DisplaySecurityManagementForm( System.Windows.Forms.IWin32Window owner,
                                                   CDataObjects dataObjects,
                                                   CDesignerObjects designerObjects,
                                                   out bool loginRequired )
        {
            // The using block disposes the form once it ends, so LoginRequired and DialogResult
            // must both be read inside it.
            using ( SecurityManagementForm form = new SecurityManagementForm( dataObjects, designerObjects ) )
            {
                form.ShowDialog(owner);

                loginRequired = form.LoginRequired;

                return form.DialogResult == System.Windows.Forms.DialogResult.OK;
            }
        }


        public bool DisplayPermissionsForm( string displayName,
                                            SecurableObjectTypeEnum securableObjectType,
                                            string userGUID,
                                            string securableObjectGUID,
                                            string DataObjectId,
                                            string sectionName,
                                            string memberName,
                                            string controlName,
                                            string contextData,
                                            string permissionItems)
        {
            PermissionsAssignmentForm form;

            // For example "read|write" yields two entries, while an empty string yields a single
            // empty entry; a null permissionItems throws here, before any form is created.
            string[] permissions = permissionItems.Split('|');

            switch (securableObjectType)
            {
                // Designer objects and controls use the four-argument constructor; every other
                // object type also passes controlName and contextData.
                case SecurableObjectTypeEnum.sotDesignerObject:
                case SecurableObjectTypeEnum.sotControl :
                    form = new PermissionsAssignmentForm( displayName,
                                                          securableObjectType,
                                                          securableObjectGUID,
                                                          permissions );
                    break;
                default :
                    form = new PermissionsAssignmentForm( displayName,
                                                          securableObjectType,
                                                          securableObjectGUID,
                                                          permissions,
                                                          controlName,
                                                          contextData );
                    break;
            }

            // Blocks until the dialog closes; unlike the management dialog, no owner window is
            // passed.
            form.ShowDialog();

            return ( form.DialogResult == System.Windows.Forms.DialogResult.OK );
        }
    }
}
