/*
 * ViewFeatures is a dialog that shows features as a tree, each with its dependencies nested
 * beneath it. A caller first passes the features list and a mode to Init; nothing is built until
 * the form's Load event. On Load the form is initialized, then the tree is filled, and then the
 * title, info text and buttons are set for the mode. In the missing-dependencies mode the dialog
 * only reports problems: OK is hidden and Cancel becomes a Close button.
 */
using System.Windows.Forms;
using Tordezo.Foundation;
using System.Drawing;
using System;
using System.Runtime.InteropServices;

namespace Tordezo.Extensibility.Features
{
  [ComVisible(false)]
  public partial class ViewFeatures : Form
  {
    #region Private members

    private ViewMode _viewMode = ViewMode.Install;
    private Features _features;

    #region Public methods

    public ViewFeatures()
    {
      InitializeComponent();
    }

    #endregion Public methods


    #endregion Private members

    public enum ViewMode
    {
      Install,
      InstallMissingDependencies,
      Activate,
      Deactivate,
      Uninstall
    }

    /// <summary>
    /// Only stores its arguments; features must be non-null by the time Load runs, because the tree
    /// is built from it then.
    /// </summary>
    public void Init(Features features, ViewMode mode)
    {
      _viewMode = mode;
      _features = features;

    }

    #region Private methods

    private void InitViewMode()
    {
      switch (_viewMode)
      {
        case ViewMode.Install:
          Text = Lang.GetText(Lang.FeatureInstallation);
          InfoLabel.Text = Lang.GetText(Lang.FeatureInstallationInfo);
          break;

        // This mode only informs the user, so Cancel relabelled as Close is the sole button and
        // also answers Enter.
        case ViewMode.InstallMissingDependencies:
          Text = Lang.GetText(Lang.FeatureMissingDependencies);
          InfoLabel.Text = Lang.GetText(Lang.FeatureMissingDependenciesInfo);
          OKUIButton.Visible = false;
          AcceptButton = CancelUIButton;
          CancelUIButton.Text = Lang.GetText(Lang.Close);
          break;

        case ViewMode.Activate:
          Text = Lang.GetText(Lang.FeatureActivation);
          InfoLabel.Text = Lang.GetText(Lang.FeatureActivationInfo);
          break;

        case ViewMode.Deactivate:
          Text = Lang.GetText(Lang.FeatureDeactivation);
          InfoLabel.Text = Lang.GetText(Lang.FeatureDeactivationInfo);
          break;

        case ViewMode.Uninstall:
          Text = Lang.GetText(Lang.FeatureUninstall);
          InfoLabel.Text = Lang.GetText(Lang.FeatureUninstallInfo);
          break;

        default:
          break;
      }
    }

    /// <summary>
    /// In the missing-dependencies mode only features with at least one missing dependency are
    /// listed, and the whole tree is expanded so the red entries show. Every other mode lists all
    /// features, collapsed.
    /// </summary>
    private void InitTreeView(Features features)
    {
      DependenciesTreeView.Nodes.Clear();
      TreeNode featureNode;
      foreach (Feature feature in features)
      {
        switch (_viewMode)
        {
          case ViewMode.InstallMissingDependencies:
            if (feature.MissingDependencies.Count > 0)
            {
              featureNode = AddFeatureNode(feature);
              AddDependencyNodes(feature, featureNode);
            }
            break;
          default:
            featureNode = AddFeatureNode(feature);
            AddDependencyNodes(feature, featureNode);
            break;
        }
      }
      if (_viewMode == ViewMode.InstallMissingDependencies)
        DependenciesTreeView.ExpandAll();
    }

    /// <summary>
    /// The node's key is the feature ID; "feature" matches an image key in the image list.
    /// </summary>
    private TreeNode AddFeatureNode(Feature feature)
    {
      TreeNode featureNode =
        DependenciesTreeView.Nodes.Add(feature.ID, feature.Name, "feature");
      featureNode.SelectedImageKey = "feature";
      featureNode.StateImageKey = "feature";
      return featureNode;
    }

    /// <summary>
    /// Recursion stops at a dependency with no resolved Feature, which is shown in red. A root
    /// feature node has Level 0, so a dependency chain that reaches Level 15 throws rather than
    /// recursing on.
    /// </summary>
    private void AddDependencyNodes(Feature feature, TreeNode parentNode)
    {
      if (parentNode.Level >= 15)
        throw new Exception("Likely circular dependencies reference detected, the display has been limited to 15 levels");
      TreeNode dependencyNode;
      foreach (Dependency dependency in feature.Dependencies)
      {
        dependencyNode = parentNode.Nodes.Add(dependency.Name);
        dependencyNode.ImageKey = "dependency";
        dependencyNode.SelectedImageKey = "dependency";
        dependencyNode.StateImageKey = "dependency";
        if (dependency.Feature == null)
          dependencyNode.ForeColor = Color.Red;
        else
          AddDependencyNodes(dependency.Feature, dependencyNode);
      }
    }
    
    #endregion Private methods

    /// <summary>
    /// InitViewMode runs last, so the mode's title, info and button texts are what stay on the form
    /// after Utils.InitializeForm.
    /// </summary>
    private void ViewFeatures_Load(object sender, EventArgs e)
    {
      Utils.InitializeForm(this, Lang.Project);
      InitTreeView(_features);
      InitViewMode();
    }
  }
}
