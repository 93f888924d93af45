using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Threading;

namespace Tordezo.Wizard
{
	/// <summary>
	/// Simple user control displlaying simple text
	/// </summary>
	public class SimpleTextPage : UserControl
	{
		#region Fields
		/// <summary>
		/// Used for marshlling calls to the UI
		/// </summary>
		private SynchronizationContext _syncContext;
		#endregion
		#region Control fields
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Label lblText;
		#endregion
		public SimpleTextPage(string text)
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			lblText.Padding = WizardHelper.WizardClientAreaDefaultPadding;
			
			// Captured at construction. The setter below posts to this context when it is called
			// from another thread.
			_syncContext = SynchronizationContext.Current;
			
			this.Text = text;
		}
		
		public override string Text
		{
			set
			{
				SendOrPostCallback act = _ =>
				{
					lblText.Text = value;
				};
				
				// On the owning thread the label is updated and repainted immediately, so the text
				// shows even while that thread is blocked.
				if (_syncContext == SynchronizationContext.Current)
				{
					lblText.Text = value;
					lblText.Refresh();
					return;
				}
				_syncContext.Post(act, null);
			}
		}
		
		/// <summary>
		/// Exposes the label so callers can change its font or layout directly.
		/// </summary>
		public Label TextLabelControl
		{
			get 
			{
				return lblText;
			}
		}
		#region Designer Specific
		
		protected override void Dispose(bool disposing)
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		// NOTE: The following procedure is required by the Windows Forms Designer.
		// It can be modified using the Windows Forms Designer.  
		// Do not modify it using the code editor.
		private void InitializeComponent()
		{
			this.lblText = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// lblText
			// 
			this.lblText.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lblText.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblText.Location = new System.Drawing.Point(0, 0);
			this.lblText.Name = "lblText";
			this.lblText.Size = new System.Drawing.Size(464, 245);
			this.lblText.TabIndex = 0;
			this.lblText.Text = "text";
			// 
			// SimpleTextPage
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.lblText);
			this.Name = "SimpleTextPage";
			this.Size = new System.Drawing.Size(464, 245);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
