/*
 * Builds three controls of the library without a running application and checks their output:
 * Pane's painted pixels, TreeViewEx's cascaded check states and where ListViewEx places a control
 * embedded in a cell.
 */
using System.Drawing;
using System.Windows.Forms;
using System.Windows.Forms.VisualStyles;
using Xunit;

namespace Tordezo.Common.Components.Tests
{
    public class ControlsTests
    {
        [Fact]
        public void PaneDrawsItsGradientAndFrame()
        {
            using (var pane = new Pane())
            using (var bmp = new Bitmap(100, 20))
            {
                pane.Size = new Size(100, 20);
                pane.UseCustomColors = true;
                pane.FromColor = Color.Red;
                pane.ToColor = Color.Blue;
                // With Angle 0 the gradient runs left to right, so red dominates near x=3 and blue
                // near x=96. The pixel at x=0 lies on the frame drawn on all four sides and reads
                // black.
                pane.Angle = 0;
                pane.BorderSide = Border3DSide.All;
                pane.DrawToBitmap(bmp, new Rectangle(0, 0, 100, 20));
                Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(0, 10).ToArgb());
                Assert.True(bmp.GetPixel(3, 10).R > 200);
                Assert.True(bmp.GetPixel(96, 10).B > 200);
            }
        }

        [Fact]
        public void TreeViewExCascadesCheckStates()
        {
            using (var tree = new TreeViewEx())
            {
                TreeNode root = tree.Nodes.Add("root");
                TreeNode a = root.Nodes.Add("a");
                TreeNode b = root.Nodes.Add("b");
                TreeNode a1 = a.Nodes.Add("a1");

                // Checking a carries down to a1 and makes root mixed, because b is still
                // unchecked. Once b is checked too, every child of root is checked and root turns
                // checked.
                tree.SetNodeCheckedState(a, CheckBoxState.CheckedNormal, true, true);
                Assert.Equal(CheckBoxState.CheckedNormal, tree.GetNodeCheckedState(a1));
                Assert.Equal(CheckBoxState.MixedNormal, tree.GetNodeCheckedState(root));

                tree.SetNodeCheckedState(b, CheckBoxState.CheckedNormal, true, true);
                Assert.Equal(CheckBoxState.CheckedNormal, tree.GetNodeCheckedState(root));
            }
        }

        [Fact]
        public void ListViewExPlacesAnEmbeddedControlInItsCell()
        {
            using (var form = new Form())
            {
                var list = new ListViewEx();
                list.View = View.Details;
                list.Size = new Size(200, 120);
                list.Columns.Add("A", 60);
                list.Columns.Add("B", 80);
                list.Items.Add("one").SubItems.Add("x");
                list.Items.Add("two").SubItems.Add("y");
                form.Controls.Add(list);
                var box = new CheckBox();
                // Index 1, 1 is both the second item and the second column. The box lands at that
                // item's top, 60 pixels in past column A, and takes column B's width of 80.
                list.AddEmbeddedControl(box, 1, 1);
                // The form is shown, the list refreshed and messages pumped before the bounds are
                // read, so the placement has been done by then.
                form.Show();
                list.Refresh();
                Application.DoEvents();

                Rectangle cell = list.Items[1].GetBounds(ItemBoundsPortion.Entire);
                Assert.Equal(cell.Left + 60, box.Left);
                Assert.Equal(cell.Top, box.Top);
                Assert.Equal(80, box.Width);
                Assert.Same(box, list.GetEmbeddedControl(1, 1));
            }
        }
    }
}
