namespace Tordezo.Extensibility.Features
{
  partial class ViewFeatures
  {
    private System.ComponentModel.IContainer components = null;

    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    #region Windows Form Designer generated code

    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ViewFeatures));
      this.DependenciesImageList = new System.Windows.Forms.ImageList(this.components);
      this.OKUIButton = new System.Windows.Forms.Button();
      this.CancelUIButton = new System.Windows.Forms.Button();
      this.DependenciesTreeView = new System.Windows.Forms.TreeView();
      this.InfoLabel = new System.Windows.Forms.Label();
      this.SuspendLayout();
      // 
      // DependenciesImageList
      // 
      this.DependenciesImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("DependenciesImageList.ImageStream")));
      this.DependenciesImageList.TransparentColor = System.Drawing.Color.Transparent;
      this.DependenciesImageList.Images.SetKeyName(0, "dependency");
      this.DependenciesImageList.Images.SetKeyName(1, "folder");
      this.DependenciesImageList.Images.SetKeyName(2, "feature");
      // 
      // OKUIButton
      // 
      this.OKUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.OKUIButton.DialogResult = System.Windows.Forms.DialogResult.OK;
      this.OKUIButton.Location = new System.Drawing.Point(192, 347);
      this.OKUIButton.Name = "OKUIButton";
      this.OKUIButton.Size = new System.Drawing.Size(77, 22);
      this.OKUIButton.TabIndex = 6;
      this.OKUIButton.Tag = "Lng=1;";
      this.OKUIButton.Text = "OK";
      this.OKUIButton.UseVisualStyleBackColor = true;
      // 
      // CancelUIButton
      // 
      this.CancelUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
      this.CancelUIButton.Location = new System.Drawing.Point(275, 347);
      this.CancelUIButton.Name = "CancelUIButton";
      this.CancelUIButton.Size = new System.Drawing.Size(77, 22);
      this.CancelUIButton.TabIndex = 5;
      this.CancelUIButton.Tag = "Lng=2;";
      this.CancelUIButton.Text = "Cancel";
      this.CancelUIButton.UseVisualStyleBackColor = true;
      // 
      // DependenciesTreeView
      // 
      this.DependenciesTreeView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                  | System.Windows.Forms.AnchorStyles.Left)
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.DependenciesTreeView.FullRowSelect = true;
      this.DependenciesTreeView.ImageIndex = 0;
      this.DependenciesTreeView.ImageList = this.DependenciesImageList;
      this.DependenciesTreeView.Indent = 19;
      this.DependenciesTreeView.Location = new System.Drawing.Point(15, 48);
      this.DependenciesTreeView.Name = "DependenciesTreeView";
      this.DependenciesTreeView.SelectedImageIndex = 0;
      this.DependenciesTreeView.Size = new System.Drawing.Size(337, 293);
      this.DependenciesTreeView.TabIndex = 7;
      // 
      // InfoLabel
      // 
      this.InfoLabel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.InfoLabel.Location = new System.Drawing.Point(12, 9);
      this.InfoLabel.Name = "InfoLabel";
      this.InfoLabel.Size = new System.Drawing.Size(340, 36);
      this.InfoLabel.TabIndex = 8;
      this.InfoLabel.Text = "Info";
      // 
      // ViewFeatures
      // 
      this.AcceptButton = this.OKUIButton;
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.CancelButton = this.CancelUIButton;
      this.ClientSize = new System.Drawing.Size(364, 381);
      this.Controls.Add(this.InfoLabel);
      this.Controls.Add(this.DependenciesTreeView);
      this.Controls.Add(this.OKUIButton);
      this.Controls.Add(this.CancelUIButton);
      this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Name = "ViewFeatures";
      this.ShowInTaskbar = false;
      this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
      this.Text = "Title";
      this.Load += new System.EventHandler(this.ViewFeatures_Load);
      this.ResumeLayout(false);

    }

    #endregion

    internal System.Windows.Forms.ImageList DependenciesImageList;
    internal System.Windows.Forms.Button OKUIButton;
    internal System.Windows.Forms.Button CancelUIButton;
    internal System.Windows.Forms.TreeView DependenciesTreeView;
    internal System.Windows.Forms.Label InfoLabel;
  }
}
