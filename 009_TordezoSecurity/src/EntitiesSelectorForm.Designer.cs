namespace Tordezo.Security
{
    partial class EntitiesSelectorForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(EntitiesSelectorForm));
            this.panel1 = new System.Windows.Forms.Panel();
            this.IncludeRolesButton = new System.Windows.Forms.Button();
            this.EntitiesTreeView = new Tordezo.Common.Components.TreeViewEx();
            this.mainImageList = new System.Windows.Forms.ImageList(this.components);
            this.CancelUIButton = new System.Windows.Forms.Button();
            this.ExportButton = new System.Windows.Forms.Button();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel1.Controls.Add(this.IncludeRolesButton);
            this.panel1.Controls.Add(this.EntitiesTreeView);
            this.panel1.Controls.Add(this.CancelUIButton);
            this.panel1.Controls.Add(this.ExportButton);
            this.panel1.Location = new System.Drawing.Point(11, 23);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(473, 255);
            this.panel1.TabIndex = 4;
            // 
            // IncludeRolesButton
            // 
            this.IncludeRolesButton.AutoSize = true;
            this.IncludeRolesButton.Location = new System.Drawing.Point(3, 223);
            this.IncludeRolesButton.Name = "IncludeRolesButton";
            this.IncludeRolesButton.Size = new System.Drawing.Size(77, 24);
            this.IncludeRolesButton.TabIndex = 8;
            this.IncludeRolesButton.Tag = "lng=1681;";
            this.IncludeRolesButton.Text = "Include roles";
            this.IncludeRolesButton.UseVisualStyleBackColor = true;
            this.IncludeRolesButton.Click += new System.EventHandler(this.IncludeRolesButton_Click);
            // 
            // EntitiesTreeView
            // 
            this.EntitiesTreeView.CheckBoxes = true;
            this.EntitiesTreeView.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawAll;
            this.EntitiesTreeView.FullRowSelect = true;
            this.EntitiesTreeView.HideSelection = false;
            this.EntitiesTreeView.ImageKey = "unassigned";
            this.EntitiesTreeView.ImageList = this.mainImageList;
            this.EntitiesTreeView.Location = new System.Drawing.Point(3, 3);
            this.EntitiesTreeView.Name = "EntitiesTreeView";
            this.EntitiesTreeView.ReadOnly = false;
            this.EntitiesTreeView.SelectedImageIndex = 1;
            this.EntitiesTreeView.Size = new System.Drawing.Size(465, 214);
            this.EntitiesTreeView.TabIndex = 7;
            // 
            // mainImageList
            // 
            this.mainImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("mainImageList.ImageStream")));
            this.mainImageList.TransparentColor = System.Drawing.Color.Transparent;
            this.mainImageList.Images.SetKeyName(0, "user");
            this.mainImageList.Images.SetKeyName(1, "user_admin");
            this.mainImageList.Images.SetKeyName(2, "user_NT");
            this.mainImageList.Images.SetKeyName(3, "user_NT_admin");
            this.mainImageList.Images.SetKeyName(4, "unassigned");
            this.mainImageList.Images.SetKeyName(5, "role");
            this.mainImageList.Images.SetKeyName(6, "role_admin");
            this.mainImageList.Images.SetKeyName(7, "form");
            this.mainImageList.Images.SetKeyName(8, "report");
            this.mainImageList.Images.SetKeyName(9, "key");
            this.mainImageList.Images.SetKeyName(10, "lock");
            this.mainImageList.Images.SetKeyName(11, "member");
            this.mainImageList.Images.SetKeyName(12, "folder_closed");
            this.mainImageList.Images.SetKeyName(13, "folder_opened");
            this.mainImageList.Images.SetKeyName(14, "detail");
            this.mainImageList.Images.SetKeyName(15, "header");
            this.mainImageList.Images.SetKeyName(16, "dataobject");
            this.mainImageList.Images.SetKeyName(17, "user_admin");
            this.mainImageList.Images.SetKeyName(18, "system");
            // 
            // CancelUIButton
            // 
            this.CancelUIButton.Location = new System.Drawing.Point(396, 223);
            this.CancelUIButton.Name = "CancelUIButton";
            this.CancelUIButton.Size = new System.Drawing.Size(72, 24);
            this.CancelUIButton.TabIndex = 5;
            this.CancelUIButton.Tag = "Lng=2;";
            this.CancelUIButton.Text = "Cancel";
            this.CancelUIButton.UseVisualStyleBackColor = true;
            this.CancelUIButton.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // ExportButton
            // 
            this.ExportButton.Location = new System.Drawing.Point(318, 223);
            this.ExportButton.Name = "ExportButton";
            this.ExportButton.Size = new System.Drawing.Size(72, 24);
            this.ExportButton.TabIndex = 4;
            this.ExportButton.Tag = "Lng=110;";
            this.ExportButton.Text = "Export";
            this.ExportButton.UseVisualStyleBackColor = true;
            this.ExportButton.Click += new System.EventHandler(this.cmdExport_Click);
            // 
            // EntitiesSelectorForm
            // 
            this.AcceptButton = this.ExportButton;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(488, 290);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "EntitiesSelectorForm";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Tag = "Lng=1662;";
            this.Text = "EntitySelector";
            this.TopMost = true;
            this.Load += new System.EventHandler(this.EntitiesSelectorForm_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ResumeLayout(false);

        }

        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button CancelUIButton;
        private System.Windows.Forms.Button ExportButton;
        #endregion
       
        private Tordezo.Common.Components.TreeViewEx EntitiesTreeView;
        private System.Windows.Forms.ImageList mainImageList;
        private System.Windows.Forms.Button IncludeRolesButton;
    }
}
