/*
 * An owner-drawn TreeView that keeps its own tri-state checkbox state and per-node highlight
 * counts in hashtables keyed by "IDX:" plus the node handle. A checkbox click goes through
 * BeforeCheck into SetNodeCheckedState. That call records the state and raises
 * NodeCheckedStateChanged. When asked, it also pushes the state to descendants, recomputes
 * ancestors as checked, unchecked or mixed, and applies it to nodes supplied by
 * RequestNodeInterConnections handlers. Nested calls share a depth counter and the originating
 * node, and NodesUpdateComplete fires when the outermost call returns. Highlight counts come from
 * NodeHightlightEval handlers, are summed into every ancestor, and are drawn in bold after the
 * node text.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Windows.Forms.VisualStyles;

namespace Tordezo.Common.Components
{
    [System.ComponentModel.ToolboxItemFilter("Tordezo.Common.Components")]
    [System.ComponentModel.ToolboxItem(true)]
    public class TreeViewEx : TreeView
    {
        /// <summary>
        /// Nodes with no entry here read as UncheckedNormal, so the table only needs entries for
        /// nodes that were set at some point.
        /// </summary>
        Hashtable _checkedState = new Hashtable();
        /// <summary>
        /// Nodes with no entry read as zero. RunHighlightsEval and ClearHighlights replace the
        /// whole table instead of editing entries.
        /// </summary>
        Hashtable _highlightCount = new Hashtable();
        /// <summary>
        /// Depth of nested SetNodeCheckedState calls. Zero means no check update is in progress.
        /// </summary>
        Int32 _updateStackCount = 0;

        /// <summary>
        /// Bold variant of the control font, created on the first highlighted node drawn and reused
        /// after that.
        /// </summary>
        Font _highlightFont = null;

        /// <summary>
        /// When true, BeforeCheck leaves the stored state alone and checkboxes are drawn in their
        /// disabled look.
        /// </summary>
        Boolean _readonly = false;
        /// <summary>
        /// When false, DrawNode returns before painting anything; it is toggled through SetRedraw.
        /// </summary>
        Boolean _redraw = true;

        /// <summary>
        /// Node that started the outermost SetNodeCheckedState call. Connected nodes lying below it
        /// are skipped during interconnection processing.
        /// </summary>
        TreeNode _processNode = null;

        public TreeViewEx()
        {
            DoubleBuffered = true;

            // OwnerDrawAll makes DrawNode responsible for the whole row, including lines,
            // plus/minus glyph, image and checkbox.
            DrawMode = TreeViewDrawMode.OwnerDrawAll;
            DrawNode += new DrawTreeNodeEventHandler(TreeViewEx_DrawNode);
            BeforeCheck += new TreeViewCancelEventHandler(TreeViewEx_BeforeCheck);
        }


        public Boolean ReadOnly
        {
            set
            {
                _readonly = value;
            }
            get
            {
                return _readonly;
            }
        }


        /// <summary>
        /// Toggles only between checked and unchecked. Any state other than UncheckedNormal,
        /// including Mixed, becomes UncheckedNormal. Both cascade flags are true, so parents,
        /// children and connected nodes follow the click.
        /// </summary>
        private void TreeViewEx_BeforeCheck(Object sender, TreeViewCancelEventArgs e)
        {
            CheckBoxState currentState;
            if (!_readonly)
            {
                currentState = GetNodeCheckedState(e.Node);
                currentState = currentState == CheckBoxState.UncheckedNormal ? CheckBoxState.CheckedNormal : CheckBoxState.UncheckedNormal;
                SetNodeCheckedState(e.Node, currentState, true, true);
            }
        }

        /// <summary>
        /// Layout uses 19 pixels per level plus a 4 pixel offset. For a level 2 node, branchLeftPos
        /// = 2*19+4 = 42, and branchCenterPos is the vertical middle of the node's text bounds.
        /// </summary>
        private void TreeViewEx_DrawNode(Object sender, DrawTreeNodeEventArgs e)
        {
            const int levelWidth = 19;
            const int levelOffset = 4;
            const int plusLeftOffset = 3;


            Color foreColor, backColor;
            Font drawFont;
            String displayText;

            // Nodes with empty bounds are skipped before any drawing.
            if (e.Bounds.Height < 1 || e.Bounds.Width < 1) return;

            // Clearing DrawDefault keeps the system from painting over what this handler draws.
            e.DrawDefault = false;

            if (!_redraw) return;
            


            int branchLeftPos = (e.Node.Level * levelWidth) + levelOffset;

            int branchCenterPos = (e.Node.Bounds.Bottom + e.Node.Bounds.Top) / 2;




            // background colors
            Rectangle nodeRect;

            // Selection takes precedence over hot tracking when both flags are set.
            if ((e.State & TreeNodeStates.Selected) == TreeNodeStates.Selected)
            {
                backColor = SystemColors.Highlight;
                foreColor = SystemColors.HighlightText;
            }
            else if ((e.State & TreeNodeStates.Hot) == TreeNodeStates.Hot)
            {
                backColor = SystemColors.HotTrack;
                foreColor = SystemColors.HighlightText;
            }
            else
            {
                backColor = SystemColors.Window;
                foreColor = SystemColors.WindowText;
            }




            // Starts at the text bounds and moves 18 pixels left for an image and another 18 for a
            // checkbox, so the checkbox ends up left of the image. Its top and bottom also give
            // the vertical extent of the connector lines.
            Rectangle drawPlusMinusRect = e.Node.Bounds;


            if (!String.IsNullOrEmpty(e.Node.ImageKey) && ImageList != null)
            {
                drawPlusMinusRect.X -= 18;
                // The selected image key is used only when the node is selected and that key is
                // non-empty; otherwise ImageKey is drawn.
                e.Graphics.DrawImage(ImageList.Images[((e.State & TreeNodeStates.Selected) == TreeNodeStates.Selected && !String.IsNullOrEmpty(e.Node.SelectedImageKey)) ? e.Node.SelectedImageKey : e.Node.ImageKey], drawPlusMinusRect.X, drawPlusMinusRect.Y);
            }


            if (CheckBoxes)
            {
                drawPlusMinusRect.X -= 18;

                CheckBoxState state = GetNodeCheckedState(e.Node);

                if (_readonly)
                {
                    // In read-only mode, Mixed is drawn as disabled unchecked, so a partly checked
                    // node looks the same as an unchecked one.
                    switch (state)
                    {
                        case CheckBoxState.CheckedNormal:
                            state = CheckBoxState.CheckedDisabled;
                            break;
                        case CheckBoxState.MixedNormal:
                            state = CheckBoxState.UncheckedDisabled;
                            break;
                        case CheckBoxState.UncheckedNormal:
                            state = CheckBoxState.UncheckedDisabled;
                            break;
                    }
                }

                CheckBoxRenderer.DrawCheckBox(e.Graphics, new Point(drawPlusMinusRect.X, drawPlusMinusRect.Y + 2), drawPlusMinusRect, String.Empty, this.Font, false,state);

            }


            if (ShowLines)
            {
                Pen dotPen = new Pen(Color.FromArgb(128, 128, 128));
                dotPen.DashStyle = DashStyle.Dot;


                // The x of the level-0 vertical line: 2*4 = 8 pixels right of the row's left edge.
                int parentPos = (levelOffset * 2) + e.Bounds.Left;


                // draw the root node branch line
                if (e.Node.Level == 0 && e.Node.PrevNode == null)
                {
                    e.Graphics.DrawLine(dotPen, parentPos, branchCenterPos, parentPos, drawPlusMinusRect.Bottom);
                }
                else
                {
                    TreeNode currentNode = e.Node;
                    int nodeJunctionPoint = 0;

                    // Walks from the node up through its ancestors to the root. At each level
                    // where that node has a following sibling, a full-height line is drawn at that
                    // level's x (level*19+8). Example: for a level 1 node whose parent has a next
                    // sibling, a line is drawn at x=8 so the parent's branch passes through this
                    // row.
                    for (int nodeLevel = e.Node.Level; nodeLevel >= 0; nodeLevel--)
                    {                    
                        // continue the vertical line when a sibling follows at this level
                        if (currentNode.NextNode != null)
                        {
                            nodeJunctionPoint = (nodeLevel * levelWidth) + (levelOffset * 2) + e.Bounds.Left;
                            e.Graphics.DrawLine(dotPen, nodeJunctionPoint, drawPlusMinusRect.Top, nodeJunctionPoint, drawPlusMinusRect.Bottom);
                        }
                        currentNode = currentNode.Parent;
                    }

                    // Upper half segment at the node's own level, joining it to the line coming
                    // down from above.
                    nodeJunctionPoint = (e.Node.Level * levelWidth) + (levelOffset * 2) + e.Bounds.Left;
                    e.Graphics.DrawLine(dotPen, nodeJunctionPoint, drawPlusMinusRect.Top, nodeJunctionPoint, branchCenterPos);
                }

                // Horizontal stub 10 pixels long, from branchLeftPos+4 to branchLeftPos+14. For a
                // root node that is 8 to 18 pixels from the left edge.
                e.Graphics.DrawLine(dotPen, branchLeftPos + levelOffset + e.Bounds.Left, branchCenterPos, branchLeftPos + levelOffset + 10 + e.Bounds.Left, branchCenterPos);                                

                
                dotPen.Dispose();
            }


            if (ShowPlusMinus && e.Node.Nodes.Count > 0)
            {                
                // A 16x16 box placed 3 pixels left of branchLeftPos and 7 pixels above the center.
                // The glyph is drawn only when visual styles are active.
                Rectangle plusMinusRect = new Rectangle(branchLeftPos - plusLeftOffset + e.Bounds.Left, branchCenterPos - 7, 16, 16);

                if (Application.RenderWithVisualStyles)
                {                    
                    VisualStyleElement element =  e.Node.IsExpanded ? VisualStyleElement.TreeView.Glyph.Opened : VisualStyleElement.TreeView.Glyph.Closed;
                    VisualStyleRenderer renderer = new VisualStyleRenderer(element);
                    renderer.DrawBackground(e.Graphics, plusMinusRect);
                }
            }



            // A positive count turns "Docs" into "Docs (3)" drawn in bold. The rectangle is
            // widened to the measured bold width so the background covers the longer text.
            int highlightCount = GetNodeHighlightCount(e.Node);
            if (highlightCount == 0)
            {
                displayText = e.Node.Text;
                drawFont = this.Font;
                nodeRect = e.Node.Bounds;
            }
            else
            {
                if (_highlightFont == null)
                    _highlightFont = new Font(this.Font, FontStyle.Bold);

                displayText = e.Node.Text + " (" + Convert.ToString(highlightCount) + ")";
                drawFont = _highlightFont;
                nodeRect = e.Node.Bounds;
                nodeRect.Width = (int)e.Graphics.MeasureString(displayText, _highlightFont).Width;
            }



            // Only the text rectangle is filled, not the full row width.
            using (SolidBrush backgroudColour = new SolidBrush(backColor))
            {
                e.Graphics.FillRectangle(backgroudColour, nodeRect);
            }

            TextRenderer.DrawText(e.Graphics, displayText, drawFont, nodeRect, foreColor,backColor);



            // The focus rectangle uses the unwidened node bounds, not nodeRect.
            if ((e.State & TreeNodeStates.Focused) == TreeNodeStates.Focused)
                ControlPaint.DrawFocusRectangle(e.Graphics, e.Node.Bounds, foreColor, backColor);            
        }



        /// <summary>
        /// Raised per node and only on an actual change, including for nodes changed by cascades
        /// and interconnections.
        /// </summary>
        public delegate void NodeCheckedStateChangedHandler(Object sender, TreeNode node, CheckBoxState previousState, CheckBoxState currentState);
        public event NodeCheckedStateChangedHandler NodeCheckedStateChanged;
        protected void OnNodeCheckedStateChanged(TreeNode node, CheckBoxState previousState, CheckBoxState currentState)
        {
            if (NodeCheckedStateChanged != null)
                NodeCheckedStateChanged(this, node, previousState, currentState);
        }


        /// <summary>
        /// Handlers receive a null list and may create and fill it. Every listed node other than
        /// the base node gets the base node's new state.
        /// </summary>
        public delegate void RequestNodeInterConnectionsHandler(Object sender, TreeNode baseNode, ref List<TreeNode> connectedNodes);
        public event RequestNodeInterConnectionsHandler RequestNodeInterConnections;

        protected void OnRequestNodeInterConnections(TreeNode baseNode, ref List<TreeNode> connectedNodes)
        {
            if (RequestNodeInterConnections != null)
                RequestNodeInterConnections(this, baseNode, ref connectedNodes);
        }


        /// <summary>
        /// Raised once, when the outermost SetNodeCheckedState call finishes.
        /// </summary>
        public delegate void NodesUpdateCompleteHandler(Object sender);
        public event NodesUpdateCompleteHandler NodesUpdateComplete;
        protected void OnNodesUpdateComplete()
        {
            if (NodesUpdateComplete != null)
                NodesUpdateComplete(this);
        }


        /// <summary>
        /// Handlers set the node's own count. RunHighlightsEval then adds that count to every
        /// ancestor as well.
        /// </summary>
        public delegate void NodeHightlightEvalHandler(Object sender, TreeNode node, ref Int32 highlightCount);
        public event NodeHightlightEvalHandler NodeHightlightEval;
        protected void OnNodeHightlightEval(TreeNode node, ref Int32 highlightCount)
        {
            if (NodeHightlightEval != null)
                NodeHightlightEval(this, node, ref highlightCount);
        }

        protected Int32 GetNodeHighlightCount(TreeNode node)
        {
            if (_highlightCount.ContainsKey("IDX:" + node.Handle))
                return (Int32)_highlightCount["IDX:" + node.Handle];
            else
                return 0;
        }
        protected void SetNodeHighlightCount(TreeNode node, Int32 count)
        {
            if (_highlightCount.ContainsKey("IDX:" + node.Handle))
                _highlightCount["IDX:" + node.Handle] = count;
            else
                _highlightCount.Add("IDX:" + node.Handle, count);
        }


        public CheckBoxState GetNodeCheckedState(TreeNode node)
        {
            if (_checkedState.ContainsKey("IDX:" + node.Handle))
                return (CheckBoxState)_checkedState["IDX:" + node.Handle];
            else
                return CheckBoxState.UncheckedNormal;
        }

        /// <summary>
        /// updateNodesState pushes the state to descendants and recomputes ancestors, and
        /// processInterConnections applies it to connected nodes. The wait cursor and layout
        /// suspension are used only when both are true.
        /// </summary>
        public void SetNodeCheckedState(TreeNode node, CheckBoxState state, Boolean updateNodesState, Boolean processInterConnections)
        {
            // Only the outermost call records the originating node, so nested calls all compare
            // against the same node.
            if (_updateStackCount == 0) _processNode = node;
            _updateStackCount += 1;

            CheckBoxState previousState;

            if (_checkedState.ContainsKey("IDX:" + node.Handle))
            {
                previousState = (CheckBoxState)_checkedState["IDX:" + node.Handle];
                _checkedState["IDX:" + node.Handle] = state;
            }
            else
            {
                previousState = CheckBoxState.UncheckedNormal;
                _checkedState.Add("IDX:" + node.Handle, state);
            }

            // Setting UncheckedNormal on a node with no entry stores it but raises no event, since
            // the previous state also counts as UncheckedNormal.
            if (previousState != state)
                OnNodeCheckedStateChanged(node, previousState, state);


            if (updateNodesState && processInterConnections)
            {
                SuspendLayout();
                Cursor.Current = Cursors.WaitCursor;
            }

            // Ancestors are recomputed before children are pushed. Each child set this way runs
            // its own interconnection lookup.
            if (updateNodesState)
                UpdateNodesState(node, state);

            if (processInterConnections)
            {
                ProcessNodeInterConnections(node, this.Nodes, state);
            }

            if (updateNodesState && processInterConnections)
            {
                Cursor.Current = Cursors.Default;
                ResumeLayout(true);
            }

            // When the counter returns to zero, the originating node is cleared and completion is
            // announced, so the next top-level call starts fresh.
            _updateStackCount -= 1;
            if (_updateStackCount == 0)
            {
                _processNode = null;
                OnNodesUpdateComplete();
            }
        }

        /// <summary>
        /// Starts from a fresh table so counts from an earlier run don't add onto the new ones,
        /// since IncrementNodeHighlight only adds.
        /// </summary>
        public void RunHighlightsEval()
        {
            this.BeginUpdate();
            _highlightCount = new Hashtable();
            NodesHighlightEval(this.Nodes);
            this.EndUpdate();
            this.Refresh();
        }

        public void SetRedraw(Boolean value)
        {
            _redraw = value;
            // Refresh repaints at once, so turning redraw back on shows the current state
            // immediately.
            this.Refresh();
        }

        public void ClearHighlights()
        {
            BeginUpdate();
            // Dropping the table makes every node read as zero, so all nodes draw with plain text.
            _highlightCount = new Hashtable();
            this.Refresh();
            EndUpdate();
        }


        /// <summary>
        /// Depth-first visit of every node, asking handlers for each node's own count.
        /// </summary>
        private void NodesHighlightEval(TreeNodeCollection nodes)
        {
            if (nodes == null || nodes.Count <= 0)
                return;

            foreach (TreeNode node in nodes)
            {
                Int32 highlightCount = 0;
                OnNodeHightlightEval(node, ref highlightCount);

                if (highlightCount > 0)
                    IncrementNodeHighlight(node, highlightCount);

                NodesHighlightEval(node.Nodes);
            }
        }
        /// <summary>
        /// Adds the count to the node and each ancestor up to the root. Example: children with 2
        /// and 3 give their parent 5 on top of its own count.
        /// </summary>
        private void IncrementNodeHighlight(TreeNode node, Int32 count)
        {
            SetNodeHighlightCount(node, GetNodeHighlightCount(node) + count);
            if (node.Parent != null) IncrementNodeHighlight(node.Parent, count);
        }


        /// <summary>
        /// Connected nodes equal to the base node are skipped. So are nodes lying below the
        /// originating node, which the originating node's own child cascade can reach.
        /// </summary>
        private void ProcessNodeInterConnections(TreeNode baseNode, TreeNodeCollection nodes, CheckBoxState state)
        {
            List<TreeNode> connectedNodes = null;
            OnRequestNodeInterConnections(baseNode, ref connectedNodes);

            if (connectedNodes != null && connectedNodes.Count > 0)
            {
                foreach (TreeNode node in connectedNodes)
                {
                    if (node.Handle != baseNode.Handle)
                    {
                        if (!IsParentNodeOfNode(_processNode, node))
                            SetNodeCheckedState(node, state, true, false);
                    }
                }
            }
        }
        /// <summary>
        /// True only when parentNode is a proper ancestor of testNode; a node is not its own
        /// ancestor.
        /// </summary>
        private Boolean IsParentNodeOfNode(TreeNode parentNode, TreeNode testNode)
        {
            if (parentNode.Handle == testNode.Handle) return false;
            if (testNode.Parent == null)              return false;
                
            TreeNode node = testNode.Parent;
            
            while (node != null)
            {
                if (parentNode.Handle == node.Handle)
                    return true;
                node = node.Parent;
            }
            return false;
        }


        private void UpdateNodesState(TreeNode treeNode, CheckBoxState state)
        {
            UpdateParentNodesState(treeNode);
            UpdateChildNodesState(treeNode, state);
        }

        /// <summary>
        /// Recomputes each ancestor from its direct children: all CheckedNormal gives checked, all
        /// UncheckedNormal gives unchecked, and any mix or a Mixed child gives Mixed. Example: one
        /// checked and one unchecked child make the parent Mixed. States other than these three
        /// leave both flags unchanged.
        /// </summary>
        public void UpdateParentNodesState(TreeNode treeNode)
        {
            TreeNode parent = treeNode.Parent;

            while (parent != null)
            {
                Boolean allChecked = true;
                Boolean allUnchecked = true;


                foreach (TreeNode node in parent.Nodes)
                {
                    switch (GetNodeCheckedState(node))
                    {
                        case CheckBoxState.CheckedNormal:
                            allUnchecked = false;
                            break;

                        case CheckBoxState.MixedNormal:
                            allChecked = false;
                            allUnchecked = false;
                            break;

                        case CheckBoxState.UncheckedNormal:
                            allChecked = false;
                            break;
                    }
                }


                if (!allChecked && !allUnchecked)
                    SetNodeCheckedState(parent, CheckBoxState.MixedNormal, false, false);
                else
                    SetNodeCheckedState(parent, allChecked ? CheckBoxState.CheckedNormal : CheckBoxState.UncheckedNormal, false, false);

                parent = parent.Parent;
            }
        }

        /// <summary>
        /// Sets every descendant, depth-first, to the same state. Each descendant also runs its own
        /// interconnection lookup, because processInterConnections is passed as true.
        /// </summary>
        public void UpdateChildNodesState(TreeNode node, CheckBoxState state)
        {
            if (node.Nodes != null && node.Nodes.Count > 0)
            {
                foreach (TreeNode childNode in node.Nodes)
                {
                    SetNodeCheckedState(childNode, state, false, true);
                    UpdateChildNodesState(childNode, state);
                }
            }
        }
    }
}
