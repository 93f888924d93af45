/*
 * Wraps the Windows Forms tray icon so a command-bar context menu can be used with it.
 * Double-click and mouse-down are passed on, a right-button release runs the menu path in
 * NotifyIconMouseUp, and Text is cut to the tray limit.
 */
using Janus.Windows.UI.CommandBars;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Tordezo.Common.Components
{
	public delegate void NotifyIconCommandClickEventHandler(UICommand command);
	/// <summary>
	/// A handler sets Cancel to true to keep the menu from showing.
	/// </summary>
	public delegate void NotifyIconShowContextMenuEventHandler(ref bool Cancel);

	/// <summary>
	/// Icon in the system tray. A right click raises ShowContextMenu, so the menu can be filled or
	/// cancelled, then shows the context menu and raises CommandClick with the command picked.
	/// </summary>
	[ToolboxItem(true), ToolboxItemFilter("Tordezo.Common.Components")]
	public class NotifyIcon : Component
	{
		/// <summary>
		/// The longest tip the system tray shows.
		/// </summary>
		const int MaxTextLength = 63;

		readonly System.Windows.Forms.NotifyIcon _notifyIcon = new System.Windows.Forms.NotifyIcon();

		public event EventHandler DoubleClick;
		public event MouseEventHandler MouseDown;
		public event NotifyIconCommandClickEventHandler CommandClick;
		public event NotifyIconShowContextMenuEventHandler ShowContextMenu;

		public NotifyIcon()
		{
			// Re-raising with this as the sender lets handlers see the component they subscribed
			// to, not the inner icon.
			_notifyIcon.DoubleClick += (sender, e) => DoubleClick?.Invoke(this, e);
			_notifyIcon.MouseDown += (sender, e) => MouseDown?.Invoke(this, e);
			_notifyIcon.MouseUp += NotifyIconMouseUp;
		}
		public NotifyIcon(IContainer container) : this()
		{
			container?.Add(this);
		}

		public ContextMenu ContextMenu { get; set; }
		public Icon Icon
		{
			get { return _notifyIcon.Icon; }
			set { _notifyIcon.Icon = value; }
		}
		public string Text
		{
			get { return _notifyIcon.Text; }
			// A longer tip is cut to its first 63 characters, so a 70-character text keeps 63.
			// Null passes through unchanged.
			set { _notifyIcon.Text = value != null && value.Length > MaxTextLength ? value.Substring(0, MaxTextLength) : value; }
		}
		public bool Visible
		{
			get { return _notifyIcon.Visible; }
			set { _notifyIcon.Visible = value; }
		}

		void NotifyIconMouseUp(object sender, MouseEventArgs e)
		{
			if (e.Button != MouseButtons.Right || ContextMenu == null)
				return;
			bool cancel = false;
			ShowContextMenu?.Invoke(ref cancel);
			if (cancel)
				return;
			// Show returns the command picked, or null when the menu closes without a choice; in
			// that case no CommandClick is raised.
			UICommand command = ContextMenu.Show(Cursor.Position);
			if (command != null)
				CommandClick?.Invoke(command);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
				_notifyIcon.Dispose();
			base.Dispose(disposing);
		}
	}
}
