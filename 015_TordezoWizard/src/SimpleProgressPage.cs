/*
 * Shows a text label above a bottom panel holding a status line, a progress bar and a
 * remaining-time line, and lets other threads update all of them. Each setter compares the context
 * captured at construction with the caller's context. On the same thread it applies the change and
 * forces a repaint; otherwise it posts the change to the captured context. Through IStatusAgentUI,
 * while UseStatusAgent is on, status agent text and progress go into these controls. Only a single
 * progress bar is accepted, and Show and Close do nothing.
 */
using Tordezo.Common.Components;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Threading;

namespace Tordezo.Wizard
{
	/// <summary>
	/// Simple user control displlaying simple text
	/// </summary>
	public class SimpleProgressPage : UserControl, IStatusAgentUI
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
		private System.Windows.Forms.ProgressBar progressBar;
		private System.Windows.Forms.Label lblStatus;
		/// <summary>
		/// Hidden until the first Progress or ProgressText update after construction; it holds the
		/// status, bar and remaining-time controls.
		/// </summary>
		private System.Windows.Forms.Panel progressPanel;
		private Label lblRemainingTime;
		#endregion
		#region Constructors
		public SimpleProgressPage()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			_syncContext = SynchronizationContext.Current;
		}
		
		/// <summary>
		/// The Progress and ProgressText assignments below run inline and make the panel visible,
		/// so hiding the panel must come last.
		/// </summary>
		public SimpleProgressPage(string text)
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			lblText.Padding = WizardHelper.WizardClientAreaDefaultPadding;
			
			_syncContext = SynchronizationContext.Current;
			
			this.Text = text;
			this.Progress = 0;
			this.ProgressText = "";
			progressPanel.Visible = false;
		}
		
		~SimpleProgressPage()
		{
			StatusAgent.RestoreActiveAgent(this);
		}
		#endregion
		
		
		#region Props
		/// <summary>
		/// On the capturing thread the label is repainted at once, because a caller doing long work
		/// on the UI thread would otherwise hold back the queued paint. From other threads the
		/// update is posted, and the setter returns before it is applied.
		/// </summary>
		public override string Text
		{
			get
			{
				return lblText.Text;
			}
			set
			{
				SendOrPostCallback act = _ =>
				{
					lblText.Text = value;
				};
				
				if (_syncContext == SynchronizationContext.Current)
				{
					act(null);
					lblText.Refresh();
					return;
				}
				_syncContext.Post(act, null);
			}
		}
		
		public double Progress
		{
			set
			{
				SendOrPostCallback act = _ =>
				{
					if (!progressPanel.Visible)
					{
						progressPanel.Visible = true;
					}
					// Values outside 0..1 are ignored apart from revealing the panel. With the
					// default Maximum of 100, a value of 0.3 becomes 30.
					if (value >= 0 && value <= 1)
					{
						progressBar.Value = Convert.ToInt32(value * progressBar.Maximum);
					}
				};
				if (_syncContext == SynchronizationContext.Current)
				{
					act(null);
					progressBar.Refresh();
					return;
				}
				_syncContext.Post(act, null);
			}
		}
		
		public string ProgressText
		{
			set
			{
				SendOrPostCallback act = _ =>
				{
					if (!progressPanel.Visible)
					{
						progressPanel.Visible = true;
					}
					lblStatus.Text = value;
				};

				if (_syncContext == SynchronizationContext.Current)
				{
					act(null);
					lblStatus.Refresh();
					return;
				}
				_syncContext.Post(act, null);
			}
		}
		#endregion

		#region Status Agent Stuff
		/// <summary>
		/// True makes this page the active status agent; false hands it back through
		/// RestoreActiveAgent, the same call the finalizer makes.
		/// </summary>
		public bool UseStatusAgent
		{
			set
			{
				if (value)
				{
					StatusAgent.SetActiveAgent(this);
				} else
				{
					StatusAgent.RestoreActiveAgent(this);
				}
			}
		}

		void IStatusAgentUI.SetText(string text)
		{
			this.ProgressText = text;
		}
		
		void IStatusAgentUI.SetExtraText(string text)
		{
			this.Text = text;
		}
		/// <summary>
		/// Only a single bar is supported, so any other count is refused.
		/// </summary>
		bool IStatusAgentUI.SetProgressBarCount(ProgressBarCount count)
		{
			return count == ProgressBarCount.Single;
		}
		
		/// <summary>
		/// The index is ignored because there is only one bar.
		/// </summary>
		void IStatusAgentUI.SetProgressBarValue(int index, double progressValue)
		{
			this.Progress = progressValue;
		}

		void IStatusAgentUI.SetRemainingTime(string text)
		{
			SendOrPostCallback act = _ =>
			{
				lblRemainingTime.Text = text;
				// Empty or null text hides the line.
				lblRemainingTime.Visible = !String.IsNullOrEmpty(text);
			};
			
			if (_syncContext == SynchronizationContext.Current)
			{
				act(null);
				lblRemainingTime.Refresh();
				return;
			}
			_syncContext.Post(act, null);
		}
		 
		void IStatusAgentUI.Show(Form owner, bool waited)
		{
			// Because this control is inside the wizard's host control,
			// we don't support calling its Show method (this
			// method is for a free agent which displays its UI in the 
			// status agent, and not in place)
		}

		void IStatusAgentUI.Close()
		{
			// Because this control is inside the wizard's host control,
			// we don't support calling its Close method (this
			// method is for a free agent which displays its UI in the 
			// status agent, and not in place)
		}
		#endregion
		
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
			this.progressBar = new System.Windows.Forms.ProgressBar();
			this.lblStatus = new System.Windows.Forms.Label();
			this.progressPanel = new System.Windows.Forms.Panel();
			this.lblRemainingTime = new System.Windows.Forms.Label();
			this.progressPanel.SuspendLayout();
			this.SuspendLayout();
			// 
			// lblText
			// 
			this.lblText.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lblText.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblText.Location = new System.Drawing.Point(0, 0);
			this.lblText.Name = "lblText";
			this.lblText.Size = new System.Drawing.Size(467, 203);
			this.lblText.TabIndex = 1;
			this.lblText.Text = "[text]";
			// 
			// progressBar
			// 
			this.progressBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.progressBar.Location = new System.Drawing.Point(47, 33);
			this.progressBar.Name = "progressBar";
			this.progressBar.Size = new System.Drawing.Size(377, 15);
			this.progressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
			this.progressBar.TabIndex = 2;
			// 
			// lblStatus
			// 
			this.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.lblStatus.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblStatus.Location = new System.Drawing.Point(44, 15);
			this.lblStatus.Name = "lblStatus";
			this.lblStatus.Size = new System.Drawing.Size(380, 15);
			this.lblStatus.TabIndex = 3;
			this.lblStatus.Text = "[status]";
			// 
			// progressPanel
			// 
			this.progressPanel.Controls.Add(this.lblRemainingTime);
			this.progressPanel.Controls.Add(this.lblStatus);
			this.progressPanel.Controls.Add(this.progressBar);
			this.progressPanel.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.progressPanel.Location = new System.Drawing.Point(0, 127);
			this.progressPanel.Name = "progressPanel";
			this.progressPanel.Size = new System.Drawing.Size(467, 76);
			this.progressPanel.TabIndex = 0;
			this.progressPanel.Visible = false;
			// 
			// lblRemainingTime
			// 
			this.lblRemainingTime.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.lblRemainingTime.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblRemainingTime.Location = new System.Drawing.Point(44, 51);
			this.lblRemainingTime.Name = "lblRemainingTime";
			this.lblRemainingTime.Size = new System.Drawing.Size(380, 15);
			this.lblRemainingTime.TabIndex = 4;
			this.lblRemainingTime.Text = "[remaining time]";
			this.lblRemainingTime.Visible = false;
			// 
			// SimpleProgressPage
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.progressPanel);
			this.Controls.Add(this.lblText);
			this.Name = "SimpleProgressPage";
			this.Size = new System.Drawing.Size(467, 203);
			this.progressPanel.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
