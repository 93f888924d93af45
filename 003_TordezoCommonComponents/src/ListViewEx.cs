/*
 * Extends the WinForms list view so that cells can hold child controls and small images. Each
 * control or image is stored with its column, row and item. In Details view, every paint
 * repositions the controls over their cells. Owner drawing paints the images into their cells.
 * Cell positions come from the on-screen column order, which a local SendMessage rebuilds from the
 * columns' DisplayIndex. That order is then walked to add up the widths of the columns shown
 * before the target.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using System.Collections;
using System.Runtime.InteropServices;

namespace Tordezo.Common.Components
{
	/// <summary>
	/// List view that can host embedded controls and images in its cells.
	/// </summary>
	[ToolboxItem(true)]
	[ToolboxItemFilter("Tordezo.Common.Components")]

	public class ListViewEx : ListView
	{
		private const int LVM_FIRST = 0x1000;
		private const int LVM_GETCOLUMNORDERARRAY = (LVM_FIRST + 59);
		private const int WM_PAINT = 0x000F;

		// User32's SendMessage is not on Mono: LVM_GETCOLUMNORDERARRAY is answered from the
		// columns' DisplayIndex, written into lPar as the list view would.
		private IntPtr SendMessage(IntPtr hWnd, int msg, IntPtr wPar, IntPtr lPar)
		{
			// Any other message gets zero, which callers read as failure.
			if (msg != LVM_GETCOLUMNORDERARRAY) return IntPtr.Zero;
			int[] order = new int[wPar.ToInt32()];
			foreach (ColumnHeader col in Columns)
				order[col.DisplayIndex] = col.Index;
			Marshal.Copy(order, 0, lPar, order.Length);
			// A nonzero result is what GetColumnOrder checks for success.
			return new IntPtr(1);
		}
		struct EmbeddedControl 
		{	
			public Control control;
			public int column;
			public int row;
			public DockStyle dock;
			public ListViewItem item;
		}

		/// <summary>
		/// Holds boxed EmbeddedControl values, so edits require reading, changing and re-adding an
		/// entry.
		/// </summary>
		ArrayList _embeddedControls = new ArrayList();

		struct EmbeddedImage 
		{	
			public Image image;
			public int column;
			public int row;
			public ListViewItem item;
			public object tag;
		}

		ArrayList _embeddedImages = new ArrayList();

		public ListViewEx()
		{
			// Double buffering reduces flicker from the custom drawing and from moving controls on
			// each paint.
			DoubleBuffered = true;
			DrawColumnHeader += new DrawListViewColumnHeaderEventHandler(ListViewEx_DrawColumnHeader);
			DrawItem += new DrawListViewItemEventHandler(ListViewEx_DrawItem);
			DrawSubItem += new DrawListViewSubItemEventHandler(ListViewEx_DrawSubItem);
			// Owner drawing must be on for the DrawItem and DrawSubItem handlers to run at all.
			OwnerDraw = true;

		}
		#region Protected Methods

		protected int[] GetColumnOrder()
		{
			// The unmanaged buffer is freed on both the failure and success paths.
			IntPtr lPar = Marshal.AllocHGlobal(Marshal.SizeOf(typeof(Int32)) * Columns.Count);
				if (SendMessage(this.Handle, LVM_GETCOLUMNORDERARRAY, new IntPtr(Columns.Count), lPar).ToInt32() == 0) 
				{
					Marshal.FreeHGlobal(lPar);
					return null;
				}
			int[] columns = new int[Columns.Count];
			Marshal.Copy(lPar, columns, 0, Columns.Count);
			Marshal.FreeHGlobal(lPar);
			return columns;
		}

		protected Rectangle GetSubItemBounds(ListViewItem item, int subItem)
		{
			Rectangle SubItemRect = Rectangle.Empty;
			if (item == null) throw new ArgumentNullException("Item");
			int[] order = GetColumnOrder();
			if (order == null) return SubItemRect;
			if (subItem >= order.Length) throw new IndexOutOfRangeException("SubItem " + subItem + " out of range");

			// Retrieve the bounds of the entire ListViewItem (all subitems)
			Rectangle lviBounds = item.GetBounds(ItemBoundsPortion.Entire);
			// Walk the columns in display order, adding up widths until the target column is
			// reached. With order [2, 0, 1] and widths 50, 60, 70 for columns 0, 1, 2, subitem 0
			// starts at Left + 70 and is 50 wide.
			int subItemX = lviBounds.Left;
			// Calculate the X position of the SubItem.
			// Because the columns can be reordered we have to use Index to find 
			// out which is the actual order of the current column.
			//  
			ColumnHeader col;
			int i;
			for (i = 0; i < order.Length; i++) 
			{
				col = Columns[order[i]];
				if (col.Index == subItem) break;
				subItemX += col.Width;
			}

			SubItemRect = new Rectangle(subItemX, lviBounds.Top, Columns[order[i]].Width, lviBounds.Height);

			return SubItemRect;
		}
		public void RefreshRow(int row)
		{
			RedrawItems(row, row, true);
		}
		public void AddEmbeddedControl(Control c, int col, int row)
		{
			AddEmbeddedControl(c, col, row, DockStyle.Fill);
		}
		public void AddEmbeddedControl(Control control, int col, int row, DockStyle dock)
		{
			if (control == null) throw new ArgumentNullException();
			if (col >= Columns.Count || row >= Items.Count) throw new ArgumentOutOfRangeException();
			EmbeddedControl c;
			c.control = control;
			c.column  = col;
			c.row     = row;
			c.dock    = dock;
			// The item is captured here, so the control follows its item in WndProc, which
			// positions it by item, not by row number.
			c.item    = Items[row];
			_embeddedControls.Add(c);
			control.Click += new EventHandler(_embeddedControl_Click);
			// Adding the control as a child is what makes it appear on top of the list.
			Controls.Add(control);
		}
		public void AddEmbeddedImage(Image image, int col, int row)
		{
			AddEmbeddedImage(image, col, row, null);
		}
		public void AddEmbeddedImage(Image image, int col, int row, object tag)
		{
			if (image == null) throw new ArgumentNullException();
			if (col >= Columns.Count || row >= Items.Count) throw new ArgumentOutOfRangeException();
			EmbeddedImage c;
			c.image = image;
			c.column  = col;
			c.row     = row;
			c.item    = Items[row];
			c.tag     = tag;
			// Duplicates are not checked. The Get methods return the first entry added for a cell.
			_embeddedImages.Add(c);
			// Redraw the row so that DrawSubItem paints the new image.
			RefreshRow(row);
		}
		public void ReplaceEmbeddedImage(Image image, int col, int row)
		{
			ReplaceEmbeddedImage(image, col, row, null);
		}
		public void ReplaceEmbeddedImage(Image image, int col, int row, object tag)
		{
			if (image == null) throw new ArgumentNullException();
			if (col >= Columns.Count || row >= Items.Count) throw new ArgumentOutOfRangeException();
			// BeginUpdate batches the remove and the add into a single repaint.
			BeginUpdate();
			for (int i=0; i<this._embeddedImages.Count; i++)
			{
				EmbeddedImage emb = (EmbeddedImage) this._embeddedImages[i];
				if (emb.column == col && emb.row == row)
				{
					// Only the first image at this cell is removed before the new one is added.
					RemoveEmbeddedImage(col, row);
					break;
				}
			}
			AddEmbeddedImage(image, col, row, tag);
			EndUpdate();
		}
		public void RemoveEmbeddedControl(Control control)
		{
			if (control == null) throw new ArgumentNullException();
			int i = 0;
			while (i < _embeddedControls.Count)
			{
				EmbeddedControl c = (EmbeddedControl) _embeddedControls[i];
				if (c.control == control) 
				{
					// Detaching the handler and the child control undoes both steps of
					// AddEmbeddedControl.
					control.Click -= new EventHandler(_embeddedControl_Click);
					Controls.Remove(control);
					_embeddedControls.RemoveAt(i);
					return;
				}
				i++;
			}
			// A control that was never added is reported by an exception, not ignored.
			throw new Exception("Control not found!");
		}
		public void RemoveEmbeddedImage(Image image)
		{
			if (image == null) throw new ArgumentNullException();
			int i = 0;
			while (i < _embeddedImages.Count)
			{
				EmbeddedImage c = (EmbeddedImage) _embeddedImages[i];
				if (c.image == image) 
				{
					_embeddedImages.RemoveAt(i);
					// The row is redrawn so that the removed image disappears.
					RefreshRow(c.row);
					return;
				}
				i++;
			}
			throw new Exception("Image not found!");
		}
		public void RemoveEmbeddedImage(int col, int row)
		{
			if (col >= Columns.Count || row >= Items.Count) throw new ArgumentOutOfRangeException();
			int i = 0;
			while (i < _embeddedImages.Count)
			{
				EmbeddedImage c = (EmbeddedImage) _embeddedImages[i];
				if ((c.column == col) && (c.row == row)) 
				{
					_embeddedImages.RemoveAt(i);
					RefreshRow(c.row);
					return;
				}
				i++;
			}
			throw new Exception("Image not found!");
		}
		public Control GetEmbeddedControl(int col, int row)
		{
			foreach (EmbeddedControl c in _embeddedControls)
				if (c.row == row && c.column == col) return c.control;
			return null;
		}
		public Image GetEmbeddedImage(int col, int row)
		{
			foreach (EmbeddedImage c in _embeddedImages)
				if (c.row == row && c.column == col) return c.image;
			return null;
		}
		public object GetEmbeddedImageTag(int col, int row)
		{
			foreach (EmbeddedImage c in _embeddedImages)
				if (c.row == row && c.column == col) return c.tag;
			return null;
		}
		[DefaultValue(View.LargeIcon)]
		new public View View 
		{
			// Embedded controls are visible only in Details view, because WndProc positions them
			// only there.
			set {
				foreach (EmbeddedControl c in _embeddedControls)
					c.control.Visible = (value == View.Details);
				base.View = value;
			}
			get {return base.View;}
		}
		#endregion
		#region Protected Method Overrides
		protected override void WndProc(ref Message m)
		{
			switch (m.Msg)
			{
				case WM_PAINT:
					// Before the base paint runs, each control is moved onto its cell's current
					// bounds. This keeps the controls aligned after scrolling, resizing or column
					// reordering.
					if (View == View.Details)
					{
						foreach (EmbeddedControl c in _embeddedControls)
						{
							Rectangle r = GetSubItemBounds(c.item, c.column);
							// A cell whose top lies within one font height of the top is treated
							// as being under the header, so its control is hidden.
							if (HeaderStyle != ColumnHeaderStyle.None && r.Top < Font.Height)
							{
								c.control.Visible = false;
								continue;
							}
							c.control.Visible = true;
							switch (c.dock)
							{
								case DockStyle.Fill:
									break;
								case DockStyle.Top:
									r.Height = c.control.Height;
									break;
								case DockStyle.Left:
									r.Width = c.control.Width;
									break;
								case DockStyle.Bottom:
									// The control keeps its height and sits at the bottom of the
									// cell. With a cell 20 high and a control 15 high, it moves
									// down by 5.
									r.Offset(0, r.Height - c.control.Height);
									r.Height = c.control.Height;
									break;
								case DockStyle.Right:
									// The same as Bottom, but horizontally, aligning the control's
									// right edge with the cell's right edge.
									r.Offset(r.Width - c.control.Width, 0);
									r.Width = c.control.Width;
									break;
								case DockStyle.None:
									// None keeps the control's own size, anchored at the cell's
									// top-left corner.
									r.Size = c.control.Size;
									break;
							}
							c.control.Bounds = r;
						}
					}
					break;
			}
			base.WndProc(ref m);
		}
		#endregion
		#region Event Handlers
		private void _embeddedControl_Click(object sender, EventArgs e)
		{
			foreach (EmbeddedControl c in _embeddedControls)
				if (c.control == sender) 
				{
					// Clicking an embedded control selects only that control's row.
					SelectedItems.Clear();
					c.item.Selected = true;
				}
		}
		private void ListViewEx_DrawSubItem(object sender, DrawListViewSubItemEventArgs e)
		{
			Image img = GetEmbeddedImage(e.ColumnIndex, e.ItemIndex);
			if (img == null) { e.DrawDefault = true; return; }
			e.DrawBackground();
			Point p;
			// Column 0 uses the item's bounds shifted 2 pixels right. Other columns use the
			// subitem's own bounds.
			if (e.ColumnIndex == 0) p = new Point(e.Item.Bounds.X + 2, e.Item.Bounds.Y);
			else p = new Point(e.SubItem.Bounds.X, e.SubItem.Bounds.Y);
			// Images are drawn at their natural size, placed at the cell's top-left corner.
			e.Graphics.DrawImageUnscaled(img, new Rectangle(p, new Size(16, 16)));
		}
		private void ListViewEx_DrawItem(object sender, DrawListViewItemEventArgs e)
		{
			// Custom subitem drawing is needed only in Details view when images exist. Otherwise
			// the whole item is drawn by default.
			e.DrawDefault = (_embeddedImages.Count == 0 || View != View.Details);
		}
		private void ListViewEx_DrawColumnHeader(object sender, DrawListViewColumnHeaderEventArgs e)
		{
			// Because OwnerDraw is on for the whole control, headers must opt back into default
			// drawing.
			e.DrawDefault = true;
		}
		#endregion
	}
}
