/*
 * Lang holds the text resource IDs used by the features dialog and looks their texts up under the
 * "Common" project. It also shows an exclamation message box with a single OK button.
 */
using Tordezo.Common;
using Tordezo.Core;
using Tordezo.Foundation;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Tordezo.Extensibility.Features
{
  #region XML Language Constants

  [ComVisible(false)]
  public class Lang
  {
    /// <summary>
    /// Project name passed with every text ID to the resource lookup.
    /// </summary>
    public const string Project = "Common";

    public const int Close = 3;

    /// <summary>
    /// The IDs come in pairs: a dialog title followed by its explanatory text.
    /// </summary>
    public const int FeatureInstallation = 753;
    public const int FeatureInstallationInfo = 754;

    public const int FeatureMissingDependencies = 755;
    public const int FeatureMissingDependenciesInfo = 756;

    public const int FeatureActivation = 757;
    public const int FeatureActivationInfo = 758;

    public const int FeatureDeactivation = 759;
    public const int FeatureDeactivationInfo = 760;

    public const int FeatureUninstall = 761;
    public const int FeatureUninstallInfo = 762;

    public const int FeatureNothingToDo = 763;

    #endregion XML Language Constants

    internal static string GetText(int id)
    {
      // Looks up the ID together with Project in the shared resources instance.
      return Tordezo.Core.Resources.GetInstance().GetText(id, Project);
    }

    internal static void ShowErrorMessage(string msg)
    {
      // Shows the message with an empty caption.
      Instances.Application.ShowMessage(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1);
    }
  }
}
