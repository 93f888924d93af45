/*
 * Shows an XML resource file as a tree of named elements beside a grid that holds one row for each
 * "Attribute" element and one column for each language LCID, and writes the edited texts back into
 * the XML on save. LoadXmlFile builds both views through LoadControlsFromXmlNode and
 * FeedGridAndAssociateNodes, and the language columns grow as ExtractTranslations meets new LCIDs.
 * A fresh GUID, kept in the hidden Id cell and in the tree node's Tag, keys _nodeMapper so that a
 * row, its tree node and its XML element can be found from one another.
 * _isSynchronisingTreeNodeAndRow stops RowEnter and AfterSelect from feeding back into each other
 * while one of them, or a bulk load or copy, is moving the selection. A file must be loaded before
 * saving, because LoadGridInXmlFile and the save handlers work on _xmlDoc and _nodeMapper.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using Tordezo.Resources.XmlManagement;

namespace Tordezo.Resources.Manager
{
    /// <summary>
    /// Defines the ManagerView
    /// </summary>
    public partial class ManagerView : Form
    {
        /// <summary>
        /// Defines the _xmlDoc
        /// </summary>
        private XmlDocument _xmlDoc;

        /// <summary>
        /// Defines the _nodeMapper
        /// </summary>
        private Dictionary<Guid, NodeAssociation> _nodeMapper;

        /// <summary>
        /// Gets or sets the DefaultLanguages
        /// </summary>
        public int[] DefaultLanguages
        {
            // The stored array itself is returned, not a copy. ExtractTranslations and
            // RemoveTranslationColumns binary-search it, so a caller must not reorder it.
            get { return _mandatoryLCIDs; }
            set
            {
                // Array.BinarySearch elsewhere needs ascending order, so the caller's array is
                // sorted in place before it is kept. For example {1036, 1033} becomes {1033,
                // 1036}. A null value throws ArgumentNullException here.
                Array.Sort(value);
                _mandatoryLCIDs = value;
            }
        }

        /// <summary>
        /// Gets or sets the TranslatedLanguages
        /// </summary>
        public int[] TranslatedLanguages
        {
            // After SetLanguagesColumn runs from ExtractTranslations, this field refers to the
            // same array instance as DefaultLanguages.
            get { return _allLCIDs; }
            set
            {
                // This sorts in place like DefaultLanguages, so the array SetLanguagesColumn then
                // loops over is already in ascending order.
                Array.Sort(value);
                _allLCIDs = value;
            }
        }

        /// <summary>
        /// Defines the _mandatoryLCIDs
        /// </summary>
        private int[] _mandatoryLCIDs;

        /// <summary>
        /// Defines the _allLCIDs
        /// </summary>
        private int[] _allLCIDs;

        /// <summary>
        /// Defines the _isSynchronisingTreeNodeAndRow
        /// </summary>
        private bool _isSynchronisingTreeNodeAndRow;

        /// <summary>
        /// Defines the _isDirty
        /// </summary>
        private bool _isDirty;

        /// <summary>
        /// Gets a value indicating whether IsDirty
        /// </summary>
        public bool IsDirty
        {
            // The status label changes only when the flag changes. Setting the same value twice
            // leaves the text alone.
            get { return _isDirty; }
            private set
            {
                // On a dirty-to-clean change the label gets the plain path again. With path
                // "a.xml", true then false shows "a.xml".
                if (value == false)
                {
                    if (_isDirty)
                        statusStrip.Items["toolStripStatusFileLocation"].Text = Program.XmlFilePath;
                }
                else
                {
                    // On a clean-to-dirty change an asterisk is added, so false then true on
                    // "a.xml" shows "a.xml*". The item-count check keeps the indexer off an empty
                    // strip.
                    if (_isDirty == false && statusStrip.Items.Count > 0)
                        statusStrip.Items["toolStripStatusFileLocation"].Text = Program.XmlFilePath + "*";
                }

                // The field is written after the label logic, because that logic compares the new
                // value with the old one.
                _isDirty = value;
            }
        }

        /// <summary>
        /// Defines the _hideLeafThatCantBeTranlated
        /// </summary>
        private bool _hideLeafThatCantBeTranlated;

        /// <summary>
        /// Defines the lastFocusedTreeNode
        /// </summary>
        private TreeNode lastFocusedTreeNode;

        /// <summary>
        /// Defines the _findedNodesForControlFind
        /// </summary>
        private List<TreeNode> _findedNodesForControlFind;

        /// <summary>
        /// Defines the SelectedNodeFont
        /// </summary>
        private static Font SelectedNodeFont;

        /// <summary>
        /// Defines the UnselectedNodeFont
        /// </summary>
        private static Font UnselectedNodeFont;

        /// <summary>
        /// Defines the _customClipboard
        /// </summary>
        private SortedList<int, SortedList<int, string>> _customClipboard;

        /// <summary>
        /// Initializes static members of the <see cref="ManagerView"/> class.
        /// </summary>
        static ManagerView()
        {
            // These fonts are static and shared by every ManagerView. The bold underlined font
            // marks the tree node of the row the user is on, and the regular font is what every
            // mapped node gets back after load.
            UnselectedNodeFont = new Font(FontFamily.GenericSansSerif, 8.25f, FontStyle.Regular);
            SelectedNodeFont = new Font(FontFamily.GenericSansSerif, 8.25f, FontStyle.Bold | FontStyle.Underline);
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="ManagerView"/> class.
        /// </summary>
        public ManagerView()
        {
            // This builds every control, menu and event wiring. It must run before anything here
            // touches statusStrip, dataGridView or ctrlTreeView.
            InitializeComponent();
        }

        /// <summary>
        /// The ManagerView_Load
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void ManagerView_Load(object sender, EventArgs e)
        {
            // Any exception from localising the menus or loading the file is shown with its full
            // text, and the form stays open on whatever state the load reached.
            try
            {
                //Translate Menu
                ((ToolStripMenuItem)menuStrip1.Items["fileToolStripMenuItem"]).Text = Program.ResourceManager.GetString("File");
                ((ToolStripMenuItem)menuStrip1.Items["fileToolStripMenuItem"]).DropDownItems["openToolStripMenuItem"].Text = Program.ResourceManager.GetString("Open");
                ((ToolStripMenuItem)menuStrip1.Items["fileToolStripMenuItem"]).DropDownItems["saveToolStripMenuItem"].Text = Program.ResourceManager.GetString("Save");
                ((ToolStripMenuItem)menuStrip1.Items["fileToolStripMenuItem"]).DropDownItems["saveAsToolStripMenuItem"].Text = Program.ResourceManager.GetString("SaveAs");
                ((ToolStripMenuItem)menuStrip1.Items["fileToolStripMenuItem"]).DropDownItems["closeToolStripMenuItem"].Text = Program.ResourceManager.GetString("Close");
                // These items are reached as ToolStripItem without a cast, because Text is
                // declared there. Only their drop-down lookups need the ToolStripMenuItem cast.
                menuStrip1.Items["languageConfigurationToolStripMenuItem"].Text = Program.ResourceManager.GetString("Langage");
                menuStrip1.Items["toolToolStripMenuItem"].Text = Program.ResourceManager.GetString("Tool");
                ((ToolStripMenuItem)menuStrip1.Items["toolToolStripMenuItem"]).DropDownItems["massTransfertToolStripMenuItem"].Text = Program.ResourceManager.GetString("MassTransfert");
                ((ToolStripMenuItem)menuStrip1.Items["toolToolStripMenuItem"]).DropDownItems["findToolStripMenuItem"].Text = Program.ResourceManager.GetString("Find");
                ((ToolStripMenuItem)menuStrip1.Items["toolToolStripMenuItem"]).DropDownItems["findAndReplaceToolStripMenuItem"].Text = Program.ResourceManager.GetString("FindAndReplace");
                ((ToolStripMenuItem)menuStrip1.Items["toolToolStripMenuItem"]).DropDownItems["collapseCurrentNodeToolStripMenuItem"].Text = Program.ResourceManager.GetString("CollapseNode");
                ((ToolStripMenuItem)menuStrip1.Items["toolToolStripMenuItem"]).DropDownItems["expendCurrentNodeToolStripMenuItem"].Text = Program.ResourceManager.GetString("ExpendNode");
                menuStrip1.Items["optionsToolStripMenuItem"].Text = Program.ResourceManager.GetString("Options");
                ((ToolStripMenuItem)menuStrip1.Items["optionsToolStripMenuItem"]).DropDownItems["hideLeafWithThatCantBeTransalateToolStripMenuItem"].Text = Program.ResourceManager.GetString("HideLeavesOption");
                menuStrip1.Items["HelpToolStripMenuItem"].Text = Program.ResourceManager.GetString("Help");
                ((ToolStripMenuItem)menuStrip1.Items["HelpToolStripMenuItem"]).DropDownItems["aboutRessourcesManagerToolStripMenuItem"].Text = Program.ResourceManager.GetString("About");
                //Translate ContextMenu
                CopyPasteMenuStrip.Items[0].Text = Program.ResourceManager.GetString("Copy");
                CopyPasteMenuStrip.Items[1].Text = Program.ResourceManager.GetString("Paste");
                CopyPasteMenuStrip.Items[2].Text = Program.ResourceManager.GetString("Delete");
                CopyPasteMenuStrip.Items[3].Text = Program.ResourceManager.GetString("Clipboard");
                ((ToolStripMenuItem)CopyPasteMenuStrip.Items[3]).DropDownItems["pasteFromClipboardToolStripMenuItem"].Text = Program.ResourceManager.GetString("Paste");
                ((ToolStripMenuItem)CopyPasteMenuStrip.Items[3]).DropDownItems["copyToClipboardToolStripMenuItem"].Text = Program.ResourceManager.GetString("Copy");

                //Translate Header
                Text = Program.ResourceManager.GetString("ProgramName");
                // Of the grid headers, only the Control column is relabelled here. Language column
                // headers come from Program.GetCultureInfoDisplayName when the columns are added.
                dataGridView.Columns["Control"].HeaderText = Program.ResourceManager.GetString("Control");

                //FecthOption
                _hideLeafThatCantBeTranlated = true;
                // The hide option must be set before loading, because LoadControlsFromXmlNode
                // reads it while it builds the tree. Its true value matches the menu item's
                // initial checked state.
                LoadXmlFile();

            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// The dataGridView_CurrentCellDirtyStateChanged
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void dataGridView_CurrentCellDirtyStateChanged(object sender, EventArgs e)
        {
            // This handler is also attached to CellBeginEdit, so opening a cell editor marks the
            // document dirty even if the text is left unchanged.
            IsDirty = true;
        }

        /// <summary>
        /// The ManagerView_FormClosing
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="FormClosingEventArgs"/></param>
        private void ManagerView_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Nothing is asked when no document is loaded or nothing has changed, and the form
            // just closes.
            if (_xmlDoc != null && IsDirty)
            {
                switch (MessageBox.Show(Program.ResourceManager.GetString("SaveChangesQuestion"), Program.ResourceManager.GetString("ProgramName"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
                {
                    case DialogResult.Yes:
                        // saveToolStripMenuItem_Click catches its own errors and leaves IsDirty
                        // true when saving fails. Copying IsDirty into Cancel therefore keeps the
                        // form open after a failed save.
                        saveToolStripMenuItem_Click(sender, e);
                        e.Cancel = IsDirty;
                        break;
                    // "No" closes the form and drops the unsaved edits.
                    case DialogResult.No:
                        break;
                    case DialogResult.Cancel:
                        e.Cancel = true;
                        break;
                }
            }

        }

        /// <summary>
        /// The dataGridView_KeyDown
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="KeyEventArgs"/></param>
        private void dataGridView_KeyDown(object sender, KeyEventArgs e)
        {
            // Ctrl+C and Ctrl+Insert put the grid's own clipboard content on the system clipboard.
            // Handled stops the grid from running its built-in copy as well.
            if (e.Control && (e.KeyCode == Keys.C || e.KeyCode == Keys.Insert))
            {
                CopyCurrentRowSelectionToClipboard();
                e.Handled = true;
            }
            else if (e.Control && e.KeyCode == Keys.V || (e.Shift && e.KeyCode == Keys.Insert))
            {
                PasteClipboardToCurrentRowSelection();
            }
        }

        /// <summary>
        /// Takes Ctrl+V and Shift+Insert in the grid before the grid sees them: Mono's grid opens
        /// its cell editor on a key before its KeyDown runs, and the editor then takes the whole
        /// clipboard text, tabs included. It does so on the key's release too, whether the
        /// modifier is still down or was let go first, so that is kept from it as well.
        /// </summary>
        protected override bool ProcessKeyPreview(ref Message m)
        {
            // WParam carries the key code of a key message. OR-ing it with the current modifiers
            // makes a combination match only with exactly those modifiers. Ctrl+V gives Control|V
            // and matches, while Ctrl+Shift+V gives Control|Shift|V and falls through to the base
            // handling.
            Keys key = (Keys)(int)m.WParam;
            // 0x100 is the Win32 key-down message. The paste runs only while the grid has focus,
            // so other controls keep their usual Ctrl+V.
            if (dataGridView.Focused && m.Msg == 0x100 && ((key | ModifierKeys) == (Keys.Control | Keys.V) || (key | ModifierKeys) == (Keys.Shift | Keys.Insert)))
            {
                PasteClipboardToCurrentRowSelection();
                return true;
            }
            // 0x101 is the key-up message. Any V or Insert release is swallowed while the grid has
            // focus, whatever modifiers are down at that moment.
            if (dataGridView.Focused && m.Msg == 0x101 && (key == Keys.V || key == Keys.Insert))
                return true;
            // Every other message goes through the normal preview path.
            return base.ProcessKeyPreview(ref m);
        }

        /// <summary>
        /// The SetLanguagesColumn
        /// </summary>
        /// <param name="LCIDs">The <see cref="int[]"/></param>
        public void SetLanguagesColumn(int[] LCIDs)
        {
            // The setter sorts the passed array in place, so the loop below adds columns in
            // ascending LCID order: {1036, 1033} adds "1033" then "1036". Before that, columns
            // whose LCID is not in DefaultLanguages are removed.
            TranslatedLanguages = LCIDs;
            RemoveTranslationColumns();
            foreach (var LCID in LCIDs)
            {
                string name = LCID.ToString();
                // Columns are named by the decimal LCID. An existing column, and the values in its
                // cells, is kept, and a repeated LCID in the input adds no second column.
                if (!dataGridView.Columns.Contains(name))
                {
                    // The header shows the culture's display name, while the name stays numeric so
                    // that TryParse elsewhere can tell language columns from the fixed ones.
                    dataGridView.Columns.Add(name, Program.GetCultureInfoDisplayName(LCID));
                    dataGridView.Columns[name].Width = 200;
                    // Wrapping together with the grid's AllCells row sizing lets long translations
                    // grow the row height instead of being cut off.
                    dataGridView.Columns[name].DefaultCellStyle.WrapMode = DataGridViewTriState.True;
                }
            }
        }

        /// <summary>
        /// The CopyColumnData
        /// </summary>
        /// <param name="LCIDfromColumn">The <see cref="int"/></param>
        /// <param name="LCIDToColumns">The <see cref="int[]"/></param>
        /// <param name="skipWhenToIsNotEmpty">The <see cref="bool"/></param>
        public void CopyColumnData(int LCIDfromColumn, int[] LCIDToColumns, bool skipWhenToIsNotEmpty)
        {
            // If the source column does not exist, nothing is copied and the document is not
            // marked dirty. Target LCIDs with no column, or equal to the source, are skipped one
            // by one.
            string fromColumn = LCIDfromColumn.ToString();
            string toColumn;
            if (!dataGridView.Columns.Contains(fromColumn))
                return;
            // While the flag is set, RowEnter and AfterSelect return at once, so changing many
            // cells cannot move the tree selection.
            _isSynchronisingTreeNodeAndRow = true;
            foreach (var LCIDToColumn in LCIDToColumns)
            {
                toColumn = LCIDToColumn.ToString();
                if (!dataGridView.Columns.Contains(toColumn))
                    continue;
                if (LCIDToColumn == LCIDfromColumn)
                    continue;
                // The document is marked dirty for each existing target column, even when skip
                // mode ends up changing no cell.
                IsDirty = true;
                if (skipWhenToIsNotEmpty)
                {
                    foreach (DataGridViewRow row in dataGridView.Rows)
                    {
                        // Only null or empty targets are filled. The clear command writes
                        // string.Empty, so cleared cells count as empty here. The cast throws
                        // InvalidCastException if a cell holds a non-string value.
                        if(string.IsNullOrEmpty((string)row.Cells[toColumn].Value))
                            row.Cells[toColumn].Value = row.Cells[fromColumn].Value;
                    }
                }
                else
                {
                    foreach (DataGridViewRow row in dataGridView.Rows)
                    {
                        // In overwrite mode every row's target gets the source value, including
                        // null, which empties the target.
                        row.Cells[toColumn].Value = row.Cells[fromColumn].Value;
                    }
                }
            }
            _isSynchronisingTreeNodeAndRow = false;
        }

        /// <summary>
        /// The CopyCurrentRowSelectionToClipboard
        /// </summary>
        public void CopyCurrentRowSelectionToClipboard()
        {
            // The grid builds the content from the selected cells. Its copy mode leaves out header
            // text, so the clipboard gets only cell values separated by tabs and line breaks.
            DataObject dataObj = dataGridView.GetClipboardContent();
            if (dataObj != null)
                Clipboard.SetDataObject(dataObj);
        }

        /// <summary>
        /// The PasteClipboardToCurrentRowSelection
        /// </summary>
        public void PasteClipboardToCurrentRowSelection()
        {
            // The current cell is the top-left anchor of the paste. Without one there is nowhere
            // to start.
            if (dataGridView.CurrentCell == null)
                return;
            // A cell editor left open (Mono opens one on a click into the current cell) would
            // write its old text back over the pasted one when the cell is left.
            dataGridView.EndEdit();
            var formats = Clipboard.GetDataObject().GetFormats();
            string text = Clipboard.GetText();
            formats = Clipboard.GetDataObject().GetFormats();

            // Lines are split on CRLF only, so text with bare LF line ends arrives as one line. A
            // trailing CRLF gives an empty last element, which ends the loop: "a\tb\r\nc\td\r\n"
            // pastes two rows.
            var lines = text.Split(new[] { "\r\n" }, StringSplitOptions.None);
            int startRow = dataGridView.CurrentCell.RowIndex;
            int startCol = dataGridView.CurrentCell.ColumnIndex;

            foreach (var line in lines)
            {
                // No row is ever added, so lines past the last row are dropped. An empty line in
                // the middle also ends the paste at that point.
                if (startRow >= dataGridView.RowCount || line.Length <= 0)
                    break;
                // Field i goes to column index startCol+i. That is the column's Index, not its
                // DisplayIndex, so after the user drags columns around, values can land in columns
                // other than the ones shown next to each other.
                var fields = line.Split(new[] { '\t' });

                for (int i = 0; i < fields.GetLength(0); i++)
                {
                    if (startCol + i >= dataGridView.ColumnCount)
                        break;
                    // A read-only column still takes up one field, which is thrown away. Pasting
                    // "x\tbonjour" while the current cell is in the read-only Control column puts
                    // "bonjour" into the next column.
                    if (!dataGridView.Columns[startCol + i].ReadOnly)
                    {
                        // The text is converted to the target cell's value type, and a failed
                        // conversion throws out of this method. The dirty flag is set only for
                        // cells actually written.
                        dataGridView[startCol + i, startRow].Value =
                            (Convert.ChangeType(fields[i], dataGridView[startCol + i, startRow].ValueType));
                        IsDirty = true;
                    }
                }
                startRow++;
            }

        }

        /// <summary>
        /// The CopyCurrentRowSelectionToCustomClipboard
        /// </summary>
        public void CopyCurrentRowSelectionToCustomClipboard()
        {
            // Each copy replaces the previous one. Cells are grouped by row index, then by column
            // index, both in ascending order, so a selection that is not a rectangle keeps only
            // the cells that were really selected in each row.
            _customClipboard = new SortedList<int, SortedList<int, string>>();
            foreach (DataGridViewCell cell in dataGridView.SelectedCells)
            {
                if (!_customClipboard.ContainsKey(cell.RowIndex))
                    _customClipboard[cell.RowIndex] = new SortedList<int, string>();
                // A null cell is stored as null. Any other value is stored as its ToString text,
                // so types are turned back into values on paste.
                _customClipboard[cell.RowIndex].Add(cell.ColumnIndex, cell.Value == null ? null : cell.Value.ToString());
            }
        }

        /// <summary>
        /// The PasteCustomClipboardToCurrentRowSelection
        /// </summary>
        public void PasteCustomClipboardToCurrentRowSelection()
        {
            // Before the first Copy, or without a current cell, paste does nothing.
            if (_customClipboard == null || dataGridView.CurrentCell == null)
                return;
            // An open editor is closed first, for the same reason as in
            // PasteClipboardToCurrentRowSelection: it would otherwise write its old text back over
            // the pasted value.
            dataGridView.EndEdit();

            int startRow = dataGridView.CurrentCell.RowIndex;
            int startCol = dataGridView.CurrentCell.ColumnIndex;
            // Copied rows are packed into consecutive rows from the anchor, and copied columns
            // into consecutive columns. Rows 2 and 5 with columns 4 and 6 paste into startRow and
            // startRow+1, each at startCol and startCol+1.
            for (int x = 0; x < _customClipboard.Count; x++)
            {

                var values = _customClipboard.Values[x].Values;

                if (startRow >= dataGridView.RowCount || values == null || values.Count <= 0)
                    break;

                for (int y = 0; y < values.Count; y++)
                {
                    // Values beyond the last column are dropped. Read-only target columns are
                    // skipped, but they still use up one copied value, as in the system-clipboard
                    // paste.
                    if (startCol + y >= dataGridView.ColumnCount)
                        break;
                    if (!dataGridView.Columns[startCol + y].ReadOnly)
                    {
                        dataGridView[startCol + y, startRow].Value = Convert.ChangeType(values[y], dataGridView[startCol + y, startRow].ValueType);
                        IsDirty = true;
                    }
                }
                startRow++;
            }
        }

        /// <summary>
        /// The InitializeMembers
        /// </summary>
        private void InitializeMembers()
        {
            // This brings the view back to the no-file state. LoadXmlFile and every failure path
            // of Open use it.
            _nodeMapper = null;
            _xmlDoc = null;
            _isSynchronisingTreeNodeAndRow = false;
            // Both language arrays are emptied before RemoveTranslationColumns. A binary search in
            // an empty array always returns a negative value, so every column with a numeric name
            // is removed, for example "1033" and "1036".
            _allLCIDs = new int[0];
            _mandatoryLCIDs = new int[0];
            // If the document was dirty, the setter first puts the path back into the label. The
            // next line then empties the label anyway.
            IsDirty = false;
            statusStrip.Items["toolStripStatusFileLocation"].Text = string.Empty;

            RemoveTranslationColumns();
            ctrlTreeView.Nodes.Clear();
            // _nodeMapper is already null at this point, so the Guid links of the removed rows are
            // gone too.
            dataGridView.Rows.Clear();
        }

        /// <summary>
        /// The LoadXmlFile
        /// </summary>
        private void LoadXmlFile()
        {
            try
            {
                // The wait cursor and suspended drawing are undone in the finally block, even on
                // an early return or an exception. Exceptions still reach the caller, which shows
                // them.
                UseWaitCursor = true;
                Program.SuspendDrawing(this);
                // The view is reset first, so a load that fails part way leaves an empty grid, not
                // a mix of old and new rows.
                InitializeMembers();
                statusStrip.Items["toolStripStatusRowCount"].Text = Program.ResourceManager.GetString("NoRows");

                // With no path set, the view stays empty and the row-count label shows "NoRows".
                if (string.IsNullOrEmpty(Program.XmlFilePath))
                    return;

                // Adding rows and tree nodes raises selection events. The flag makes RowEnter and
                // AfterSelect ignore them until loading ends.
                _isSynchronisingTreeNodeAndRow = true;

                _xmlDoc = new XmlDocument();
                _nodeMapper = new Dictionary<Guid, NodeAssociation>();
                // Load throws XmlException for malformed content and an IOException such as
                // FileNotFoundException for a missing file. openToolStripMenuItem_Click catches
                // both.
                _xmlDoc.Load(Program.XmlFilePath);

                statusStrip.Items["toolStripStatusFileLocation"].Text = Program.XmlFilePath;
                dataGridView.Rows.Clear();
                ctrlTreeView.Nodes.Clear();

                // A single "All" node is the root. Every top-level element that has a Name
                // attribute hangs below it.
                ctrlTreeView.Nodes.Add("All");
                
                // Enumerating an XmlDocument yields its child nodes, such as the declaration,
                // comments and the root element. Each one is handed to the recursive loader with
                // "All" as parent.
                foreach (XmlNode xmlNode in _xmlDoc)
                {
                    LoadControlsFromXmlNode(xmlNode, ctrlTreeView.Nodes[0]);
                }

                // Only the "All" root is expanded, so its direct children show and deeper levels
                // stay collapsed.
                foreach (TreeNode rootNode in ctrlTreeView.Nodes)
                {
                    rootNode.Expand();
                }
                // Mono does not size the rows to AllCells as they are added; size them once loaded.
                dataGridView.AutoResizeRows();
                // The localized "RowCount" text is used as a format string, with the number of
                // rows as argument 0.
                statusStrip.Items["toolStripStatusRowCount"].Text = string.Format(Program.ResourceManager.GetString("RowCount"), dataGridView.Rows.Count);
                
                // FeedGridAndAssociateNodes gives each translated node the selected font while it
                // is created. Here they all get the regular font again, so no node is highlighted
                // before the user picks a row.
                foreach (var assoc in _nodeMapper.Values)
                {
                    assoc.TreeNode.NodeFont = UnselectedNodeFont;
                }

                // The flag is cleared before the root is selected, so the AfterSelect it raises
                // does run. It finds the first translated node under "All", depth first, and makes
                // its row current.
                _isSynchronisingTreeNodeAndRow = false;

                if (ctrlTreeView.Nodes.Count > 0)
                    ctrlTreeView.SelectedNode = ctrlTreeView.Nodes[0];

            }
            finally
            {
                // Drawing resumes only after the tree and the grid are both complete.
                Program.ResumeDrawing(this);
                UseWaitCursor = false;
            }

        }


        /// <summary>
        /// The ExtractTranslations
        /// </summary>
        /// <param name="encryptedTranslations">The <see cref="string"/></param>
        /// <returns>The <see cref="Translation[]"/></returns>
        private Translation[] ExtractTranslations(string encryptedTranslations)
        {
            // The Value attribute text is decoded into Translation items. Any LCID not yet in
            // DefaultLanguages is collected, starting from a copy of the current list.
            var translations = ResourcesXmlManager.ExtractTranslations(encryptedTranslations);
            var LCIDList = new List<int>(DefaultLanguages);
            bool columnHasChanged = false;
            foreach (Translation translation in translations)
            {
                // The search runs against the array as it was before this call. Two translations
                // with the same new LCID therefore both get appended, and SetLanguagesColumn's
                // Contains check keeps that from adding a second column.
                if (Array.BinarySearch(DefaultLanguages, translation.LCID) < 0)
                {
                    LCIDList.Add(translation.LCID);
                    columnHasChanged = true;
                }
            }
            if (columnHasChanged)
            {
                // The setter sorts the grown list. {1033} plus a new 1036 becomes {1033, 1036}.
                DefaultLanguages = LCIDList.ToArray();
                // The column for each new LCID is added before the caller writes the row's cells,
                // so row.Cells[LCID] exists when FeedGridAndAssociateNodes fills it.
                SetLanguagesColumn(DefaultLanguages);
            }
            return translations;
        }

        /// <summary>
        /// The RemoveTranslationColumns
        /// </summary>
        private void RemoveTranslationColumns()
        {

            // The loop runs backwards, so RemoveAt never shifts a column that is still to be
            // visited.
            for (int i = dataGridView.Columns.Count - 1; i >= 0; i--)
            {
                int LCID;
                // Only numeric column names are language columns. Position, Id, TranslationType
                // and Control never parse, so they are never removed.
                if (int.TryParse(dataGridView.Columns[i].Name, out LCID))
                {
                    // A language column stays only if its LCID is in the sorted DefaultLanguages.
                    if (Array.BinarySearch(DefaultLanguages, LCID) < 0)
                        dataGridView.Columns.RemoveAt(i);
                }
            }
        }

        /// <summary>
        /// The Find
        /// </summary>
        /// <param name="text">The <see cref="string"/></param>
        /// <param name="findType">The <see cref="FindType"/></param>
        /// <param name="findOption">The <see cref="FindOptionEnum"/></param>
        /// <returns>The <see cref="bool"/></returns>
        internal bool Find(string text, FindType findType, FindOptionEnum findOption)
        {
            // AllControls searches tree node names, AllLanguages searches every language cell,
            // SpecificLanguage searches the column named after the chosen LCID, and
            // TranslatedControlsOnly searches the Control column. Any other type throws
            // NotImplementedException.
            if (findType.Type == FindTypeEnum.AllControls)
                return FindControlInTreeView(text, findOption);
            else if (findType.Type == FindTypeEnum.AllLanguages)
                return FindInGridForAllColumns(text, findOption);
            else if (findType.Type == FindTypeEnum.SpecificLanguage)
                return FindInGridForSpecificColumns(findType.SpecificLanguageLCID.ToString(), text, findOption);
            else if (findType.Type == FindTypeEnum.TranslatedControlsOnly)
                return FindInGridForSpecificColumns("Control", text, findOption);
            else
                throw new NotImplementedException(findType.Type.ToString());
        }

        /// <summary>
        /// The Replace
        /// </summary>
        /// <param name="textToReplace">The <see cref="string"/></param>
        /// <param name="textToReplaceBy">The <see cref="string"/></param>
        /// <param name="replaceOption">The <see cref="FindOptionEnum"/></param>
        internal void Replace(string textToReplace, string textToReplaceBy, FindOptionEnum replaceOption)
        {
            // Only the current cell is changed, normally the one a preceding Find selected.
            // Nothing checks that it still holds the text.
            var selectedCell = dataGridView.CurrentCell;
            if (selectedCell == null || selectedCell.ReadOnly)
                return;

            // Program.StringReplace receives the cell text cast to string, so a non-string value
            // throws InvalidCastException here.
            selectedCell.Value = Program.StringReplace((string)selectedCell.Value, textToReplace, textToReplaceBy, replaceOption);
            // The document is marked dirty even if StringReplace returns the text unchanged.
            IsDirty = true;
        }

        /// <summary>
        /// The ReplaceAll
        /// </summary>
        /// <param name="textToReplace">The <see cref="string"/></param>
        /// <param name="textToReplaceBy">The <see cref="string"/></param>
        /// <param name="findType">The <see cref="FindType"/></param>
        /// <param name="replaceOption">The <see cref="FindOptionEnum"/></param>
        /// <returns>The <see cref="int"/></returns>
        internal int ReplaceAll(string textToReplace, string textToReplaceBy, FindType findType, FindOptionEnum replaceOption)
        {
            // Replace all works only for the single-column searches. Controls and all-languages
            // searches throw NotSupportedException.
            if (!(findType.Type == FindTypeEnum.TranslatedControlsOnly || findType.Type == FindTypeEnum.SpecificLanguage))
                throw new NotSupportedException(string.Format("Replace all on '{0}'", findType.Type));

            // Find moves the current cell to the first match. If there is none, the result is 0
            // and nothing is touched.
            if (!Find(textToReplace, findType, replaceOption))
                return 0;
            // The first matched cell is the stopping point. With matches in rows 3 and 7, the loop
            // replaces row 3, finds row 7 and replaces it, and stops after two when Find fails or
            // comes back to row 3. If the new text still contains the search text, it stops by
            // reaching the start cell again.
            var startCell = dataGridView.CurrentCell;
            int count = 0;
            do
            {
                Replace(textToReplace, textToReplaceBy, replaceOption);
                count++;
            } while (Find(textToReplace, findType, replaceOption) && dataGridView.CurrentCell != startCell);
            return count;
        }

        /// <summary>
        /// The FindControlInTreeView
        /// </summary>
        /// <param name="text">The <see cref="string"/></param>
        /// <param name="findOption">The <see cref="FindOptionEnum"/></param>
        /// <returns>The <see cref="bool"/></returns>
        private bool FindControlInTreeView(string text, FindOptionEnum findOption)
        {
            // The first pass skips nodes already returned by earlier calls, which steps through
            // the matches one by one. When no new match is left, the remembered list is cleared
            // and the search starts again, so with matches A and B the calls return A, B, A.
            if (ctrlTreeView.Nodes.Count > 0)
            {
                //first, loop till the end of tree
                TreeNode finded = FindChildTreeNodeWithControlName(ctrlTreeView.Nodes[0], text, findOption);
                // The search always begins at the "All" root, not at the current selection. Only
                // the remembered list decides which match comes next.
                if (finded != null)
                {
                    ctrlTreeView.SelectedNode = finded;
                    return true;
                }
                //then, loop from the root
                _findedNodesForControlFind = null;
                finded = FindChildTreeNodeWithControlName(ctrlTreeView.Nodes[0], text, findOption);
                if (finded != null)
                {
                    ctrlTreeView.SelectedNode = finded;
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// The FindInGridForAllColumns
        /// </summary>
        /// <param name="text">The <see cref="string"/></param>
        /// <param name="findOption">The <see cref="FindOptionEnum"/></param>
        /// <returns>The <see cref="bool"/></returns>
        private bool FindInGridForAllColumns(string text, FindOptionEnum findOption)
        {
            // The scan goes row by row and column by column, starting just after the current cell
            // and wrapping from the last row to the first. It looks only at visible cells in
            // language columns.
            if (dataGridView.Rows.Count <= 0)
                return false;
            var selectedCell = dataGridView.CurrentCell;
            int columnIndex = 0;
            // With no current cell the scan starts at row 0, column 0. Since the loop begins at
            // the following column, that cell is never tested, and it is Position anyway.
            if (selectedCell == null)
                selectedCell = dataGridView.Rows[0].Cells[0];
            var startCell = selectedCell;
            while (true)
            {
                for (int i = selectedCell.ColumnIndex + 1; i < dataGridView.ColumnCount; i++)
                {
                    selectedCell = dataGridView.Rows[selectedCell.RowIndex].Cells[i];
                    // Reaching the start cell ends the search. The start cell itself is never
                    // tested, so a match that exists only there is not found.
                    if (selectedCell == startCell)
                        return false;//loop'n around
                    // TryParse on the column name keeps the search to language columns, so
                    // Position, Id, TranslationType and Control are skipped.
                    if (selectedCell.Visible && int.TryParse(dataGridView.Columns[selectedCell.ColumnIndex].Name, out columnIndex))
                    {
                        if (Program.StringMatch((string)selectedCell.Value, text, findOption))
                        {
                            // The row is selected and the grid focused before the current cell
                            // moves, so the match shows highlighted. Setting CurrentCell also
                            // raises RowEnter, which syncs the tree.
                            dataGridView.Rows[selectedCell.RowIndex].Selected = true;
                            dataGridView.Focus();
                            dataGridView.CurrentCell = selectedCell;
                            return true;
                        }
                    }
                }

                // After the last column the scan moves to column 0 of the next row, or back to row
                // 0 after the last row. With 3 rows and the current cell in row 2, the next row
                // looked at is row 0.
                if (selectedCell.RowIndex + 1 >= dataGridView.Rows.Count)
                    selectedCell = dataGridView.Rows[0].Cells[0];
                else
                    selectedCell = dataGridView.Rows[selectedCell.RowIndex + 1].Cells[0];
                // The start cell may itself be in column 0, so it is checked here too, not only
                // inside the column loop.
                if (selectedCell == startCell)
                    return false;//loop'n around
            }

        }

        /// <summary>
        /// The FindInGridForSpecificColumns
        /// </summary>
        /// <param name="columnName">The <see cref="string"/></param>
        /// <param name="text">The <see cref="string"/></param>
        /// <param name="findOption">The <see cref="FindOptionEnum"/></param>
        /// <returns>The <see cref="bool"/></returns>
        private bool FindInGridForSpecificColumns(string columnName, string text, FindOptionEnum findOption)
        {
            // The search goes down one column from the row after the current one and wraps at the
            // bottom. With 5 rows and the current row 3, rows 4, 0, 1 and 2 are tested, then it
            // stops. A missing column gives false.
            if (dataGridView.Rows.Count <= 0)
                return false;
            var selectedCell = dataGridView.CurrentCell;

            // The start is the cell in the searched column of the current row, even if the current
            // cell is in another column.
            if (dataGridView.Columns.Contains(columnName))
            {
                if (selectedCell == null)
                    selectedCell = dataGridView.Rows[0].Cells[columnName];
                else
                    selectedCell = dataGridView.Rows[selectedCell.RowIndex].Cells[columnName];
                var startCell = selectedCell;

                // The first cell tested is one row below the start. In a single-row grid this
                // wraps straight back to the start, and the search returns false without testing
                // anything.
                if (selectedCell.RowIndex + 1 >= dataGridView.Rows.Count)
                    selectedCell = dataGridView.Rows[0].Cells[columnName];
                else
                    selectedCell = dataGridView.Rows[selectedCell.RowIndex + 1].Cells[columnName];
                while (true)
                {
                    if (selectedCell == startCell)
                        return false;//loop'n around
                    // A match is selected and focused the same way as in the all-columns search,
                    // so RowEnter brings the tree along.
                    if (Program.StringMatch((string)selectedCell.Value, text, findOption))
                    {
                        dataGridView.Rows[selectedCell.RowIndex].Selected = true;
                        dataGridView.Focus();
                        dataGridView.CurrentCell = selectedCell;
                        return true;
                    }
                    if (selectedCell.RowIndex + 1 >= dataGridView.Rows.Count)
                        selectedCell = dataGridView.Rows[0].Cells[columnName];
                    else
                        selectedCell = dataGridView.Rows[selectedCell.RowIndex + 1].Cells[columnName];
                }
            }

            return false;
        }

        /// <summary>
        /// The LoadControlsFromXmlNode
        /// </summary>
        /// <param name="xmlNode">The <see cref="XmlNode"/></param>
        /// <param name="treeNode">The <see cref="TreeNode"/></param>
        private void LoadControlsFromXmlNode(XmlNode xmlNode, TreeNode treeNode)
        {

            // The walk is recursive. An element with a Name attribute becomes a tree node under
            // the given parent. An element without one is see-through, and its children attach to
            // that same parent. Other node types only pass their children down.
            switch (xmlNode.NodeType)
            {
                case XmlNodeType.Element:
                    if (xmlNode.Attributes["Name"] != null)
                    {
                        // The tree label is the Name attribute value. FeedGridAndAssociateNodes
                        // later shows the parent's label in the Control column.
                        TreeNode currentNode = treeNode.Nodes.Add(xmlNode.Attributes["Name"].Value);
                        if(xmlNode.Attributes["ObjectType"] != null)
                        {
                            // The attribute holds the member name 022 writes, or a number. Any
                            // other value throws ArgumentException, which aborts the load.
                            var objectType = (ObjectType)Enum.Parse(typeof(ObjectType), xmlNode.Attributes["ObjectType"].Value);
                            switch (objectType)
                            {
                                case ObjectType.Menu:
                                    currentNode.ImageKey = "menu";
                                    currentNode.SelectedImageKey = "menu";
                                    break;
                                case ObjectType.Form:
                                    currentNode.ImageKey = "form";
                                    currentNode.SelectedImageKey = "form";
                                    break;
                                case ObjectType.Report:
                                    currentNode.ImageKey = "report";
                                    currentNode.SelectedImageKey = "report";
                                    break;
                                // Page and TabularGroup share the "detail" icon.
                                case ObjectType.Page:
                                    currentNode.ImageKey = "detail";
                                    currentNode.SelectedImageKey = "detail";
                                    break;
                                case ObjectType.Collection:
                                    currentNode.ImageKey = "dataobject";
                                    currentNode.SelectedImageKey = "dataobject";
                                    break;
                                case ObjectType.TabularGroup:
                                    currentNode.ImageKey = "detail";
                                    currentNode.SelectedImageKey = "detail";
                                    break;
                            }

                        }
                        else
                        {
                            // Without an ObjectType, only elements named "Control" get the control
                            // icon. Every other element, including each Attribute, shows
                            // "unassigned".
                            if (xmlNode.Name == "Control")
                            {
                                currentNode.ImageKey = "control";
                                currentNode.SelectedImageKey = "control";
                            }
                            else
                            {
                                currentNode.ImageKey = "unassigned";
                                currentNode.SelectedImageKey = "unassigned";
                            }
                        }

                        // The grid row is added before the children are visited, so rows follow
                        // document order, parent first, and Position counts in that order.
                        FeedGridAndAssociateNodes(xmlNode, currentNode);

                        // Despite its name, showIt marks a node for removal. An Attribute starts
                        // as false and is always kept. For any other element it stays true only
                        // while no child tree node has been added. For example, a named element
                        // with no Attribute below it is removed, and one with an Attribute child
                        // is kept.
                        bool showIt = xmlNode.Name != "Attribute";
                        foreach (XmlNode childXmlNode in xmlNode)
                        {
                            LoadControlsFromXmlNode(childXmlNode, currentNode);
                            // The check runs after each child, and once it is false it stays
                            // false. An element with no XML children never enters the loop, so it
                            // keeps true and is removed when hiding is on.
                            showIt = showIt && currentNode.Nodes.Count <= 0;
                        }

                        // Only nodes without tree children are removed, and Attribute nodes never
                        // are. Removal therefore never drops a node that owns a grid row.
                        if (showIt == true && _hideLeafThatCantBeTranlated)
                            currentNode.Remove();
                    }
                    else
                    {
                        // A nameless element adds no level of its own. Its named descendants
                        // appear directly under the current parent.
                        foreach (XmlNode childXmlNode in xmlNode)
                        {
                            LoadControlsFromXmlNode(childXmlNode, treeNode);
                        }
                    }
                    break;
                case XmlNodeType.EndElement:
                    break;
                default:
                    // Declarations, comments and text nodes fall here. Their children, if they
                    // have any, are loaded under the same parent.
                    foreach (XmlNode childXmlNode in xmlNode)
                    {
                        LoadControlsFromXmlNode(childXmlNode, treeNode);
                    }
                    break;
            }
        }

        /// <summary>
        /// The FeedGridAndAssociateNodes
        /// </summary>
        /// <param name="xmlNode">The <see cref="XmlNode"/></param>
        /// <param name="treeNode">The <see cref="TreeNode"/></param>
        private void FeedGridAndAssociateNodes(XmlNode xmlNode, TreeNode treeNode)
        {
            // Only Attribute elements carry translations: they get the rows. Entity and Control
            // elements keep a null Tag, which FindChildTreeNodeWithTranslation relies on to skip them.
            if (xmlNode.Name != "Attribute")
                return;
            // Rows.Add returns the index of the new row, which also gives the Position number
            // below.
            int index = dataGridView.Rows.Add();
            DataGridViewRow row = dataGridView.Rows[index];
            // A new Guid is made on every load and never written to the file. It only ties the
            // row, the tree node and the XML element together within this session.
            Guid guid = Guid.NewGuid();

            row.Cells["Id"].Value = guid; //This GUID is only for the purpose of link the tree node and the row of the datagrid
            treeNode.Tag = guid;
            // The background marks tree nodes that have a translation row.
            treeNode.BackColor = Color.Cornsilk;
            treeNode.NodeFont = SelectedNodeFont;
            // The association is what LoadGridInXmlFile uses to find the XML element of each row,
            // and what RowEnter and AfterSelect use to find the tree node or the row.
            _nodeMapper.Add(guid, new NodeAssociation(xmlNode, treeNode, row));

            // Position is 1-based, so the first Attribute loaded shows 1.
            row.Cells["Position"].Value = index + 1;
            // An Attribute node always has a parent tree node, at least "All", because nodes are
            // only ever added under an existing node.
            row.Cells["Control"].Value = treeNode.Parent.Text;
            // Attribute names are matched case-insensitively to a fixed label. "ToolTipText" and
            // "tooltip" both give "ToolTip", and a name such as "Header" gives "Other".
            if (string.Compare(treeNode.Text, "caption", true) == 0)
                row.Cells["TranslationType"].Value = "Caption";
            else if (string.Compare(treeNode.Text, "short caption", true) == 0)
                row.Cells["TranslationType"].Value = "Short Caption";
            else if (string.Compare(treeNode.Text, "description", true) == 0)
                row.Cells["TranslationType"].Value = "Description";
            else if (string.Compare(treeNode.Text, "tooltip", true) == 0 || string.Compare(treeNode.Text, "tooltiptext", true) == 0)
                row.Cells["TranslationType"].Value = "ToolTip";
            else if (string.Compare(treeNode.Text, "text", true) == 0)
                row.Cells["TranslationType"].Value = "Text";
            else if (string.Compare(treeNode.Text, "location", true) == 0)
                row.Cells["TranslationType"].Value = "Location";
            else
                row.Cells["TranslationType"].Value = "Other";

            // An Attribute element must carry a Value. Without it the whole load stops with an
            // XmlException.
            if (xmlNode.Attributes["Value"] == null)
                throw new XmlException("Invalid named Element. 'Value' attribute Expected");
            // This call can add language columns, and it does so before the loop below writes into
            // them.
            var translations = ExtractTranslations(xmlNode.Attributes["Value"].Value);
            foreach (var translation in translations)
            {
                // Each translation goes into the column named by its LCID. Language columns
                // without a translation for this row keep their empty cell.
                row.Cells[translation.LCID.ToString()].Value = translation.Text;
            }
        }

        /// <summary>
        /// The FindChildTreeNodeWithTranslation
        /// </summary>
        /// <param name="parentNode">The <see cref="TreeNode"/></param>
        /// <returns>The <see cref="TreeNode"/></returns>
        private TreeNode FindChildTreeNodeWithTranslation(TreeNode parentNode)
        {
            // The search is depth first. It returns the node itself if it has a Tag, otherwise the
            // first tagged descendant in child order, so selecting a form node jumps to the first
            // translation inside it.
            if (parentNode == null)
                return null;
            if (parentNode.Tag != null)
                return parentNode;

            TreeNode value = null;
            foreach (TreeNode childNode in parentNode.Nodes)
            {
                value = FindChildTreeNodeWithTranslation(childNode);
                if (value != null)
                    return value;
            }

            return null;
        }

        /// <summary>
        /// The FindChildTreeNodeWithControlName
        /// </summary>
        /// <param name="node">The <see cref="TreeNode"/></param>
        /// <param name="controlName">The <see cref="string"/></param>
        /// <param name="findOption">The <see cref="FindOptionEnum"/></param>
        /// <returns>The <see cref="TreeNode"/></returns>
        private TreeNode FindChildTreeNodeWithControlName(TreeNode node, string controlName, FindOptionEnum findOption)
        {
            // A node with no children returns null at once, so only nodes that have children can
            // match the name. Attribute leaves are never found by a control search.
            if (node == null)
                return null;
            if (node.Nodes.Count <= 0)
                return null;
            // A match counts only the first time it is found. The node is remembered, so the next
            // call skips it and goes on into its children and then its later siblings.
            if (Program.StringMatch(node.Text, controlName, findOption))
            {
                if (_findedNodesForControlFind == null)
                    _findedNodesForControlFind = new List<TreeNode>();
                if (!_findedNodesForControlFind.Contains(node))
                {
                    _findedNodesForControlFind.Add(node);
                    return node;
                }

            }

            TreeNode value = null;
            foreach (TreeNode childNode in node.Nodes)
            {
                value = FindChildTreeNodeWithControlName(childNode, controlName, findOption);
                if (value != null)
                    return value;
            }

            return null;
        }

        /// <summary>
        /// The LoadGridInXmlFile
        /// </summary>
        private void LoadGridInXmlFile()
        {
            //extract the current LCID column
            var columns = new List<int>();
            // The language columns are gathered in column-collection order, and each row is turned
            // back into one Value attribute holding a translation for every one of these columns,
            // empty ones included.
            int LCID;
            foreach (DataGridViewColumn column in dataGridView.Columns)
            {
                if (int.TryParse(column.Name, out LCID))
                    columns.Add(LCID);
            }

            foreach (DataGridViewRow row in dataGridView.Rows)
            {
                // Every row was created by FeedGridAndAssociateNodes with a Guid key in
                // _nodeMapper, so the lookup finds its XML element.
                var guid = (Guid)row.Cells["Id"].Value; //This GUID is only for the purpose of link the tree node and the row of the datagrid
                var node = _nodeMapper[guid].XmlNode;
                var translations = new List<Translation>();
                foreach (var item in columns)
                {
                    // EditedFormattedValue is read, so text still open in a cell editor is saved
                    // too.
                    translations.Add(new Translation((string)row.Cells[item.ToString()].EditedFormattedValue, item));
                }

                // The element is known to have a Value attribute, because loading throws
                // XmlException for any Attribute element without one.
                node.Attributes["Value"].Value = ResourcesXmlManager.ConvertTranslationToXml(translations.ToArray()).OuterXml;
            }

        }

        /// <summary>
        /// The dataGridView_RowEnter
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="DataGridViewCellEventArgs"/></param>
        private void dataGridView_RowEnter(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                // When a tree selection or a bulk operation caused this row change, the tree is
                // left as it is.
                if (_isSynchronisingTreeNodeAndRow == true)
                    return;
                // The flag is set before ctrlTreeView.SelectedNode changes, so the AfterSelect
                // this raises returns without moving the grid back.
                _isSynchronisingTreeNodeAndRow = true;

                Guid guid = (Guid)dataGridView.Rows[e.RowIndex].Cells["Id"].Value;

                if (_nodeMapper != null)
                {
                    // lastFocusedTreeNode holds the node highlighted last, so only that one has to
                    // go back to the regular font.
                    if (lastFocusedTreeNode != null)
                        lastFocusedTreeNode.NodeFont = UnselectedNodeFont;
                    lastFocusedTreeNode = _nodeMapper[guid].TreeNode;
                    lastFocusedTreeNode.NodeFont = SelectedNodeFont;
                    // EnsureVisible expands the node's ancestors and scrolls so the highlighted
                    // node can be seen.
                    lastFocusedTreeNode.EnsureVisible();
                    ctrlTreeView.SelectedNode = lastFocusedTreeNode;
                }
                _isSynchronisingTreeNodeAndRow = false;
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// The ctrlTreeView_AfterSelect
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="TreeViewEventArgs"/></param>
        private void ctrlTreeView_AfterSelect(object sender, TreeViewEventArgs e)
        {
            try
            {
                if (_isSynchronisingTreeNodeAndRow == true)
                    return;
                _isSynchronisingTreeNodeAndRow = true;

                // Selecting a node that has no row of its own goes to its first translated
                // descendant. A node with no translated descendant leaves the grid as it is.
                var toFocus = FindChildTreeNodeWithTranslation(e.Node);//drill to the parent node translations
                if (toFocus != null)
                {
                    Guid guid = (Guid)toFocus.Tag;
                    var row = _nodeMapper[guid].row;
                    // Selecting the row and moving CurrentCell raise RowEnter. That returns early
                    // because the flag is set here.
                    row.Selected = true;
                    dataGridView.Focus();
                    // The current cell is put on the read-only Control column of the row.
                    dataGridView.CurrentCell = row.Cells["Control"];
                }
                _isSynchronisingTreeNodeAndRow = false;
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// The saveToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void saveToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The grid values must be written into _xmlDoc before saving, or the file gets the
                // texts as they were loaded.
                LoadGridInXmlFile();
                _xmlDoc.Save(Program.XmlFilePath);
                // The flag is cleared only when Save returns. After an IOException it stays true,
                // which ManagerView_FormClosing checks after calling this handler.
                IsDirty = false;

            }
            catch (IOException)
            {
                MessageBox.Show(this, Program.ResourceManager.GetString("SavingErrorMsg"), Program.ResourceManager.GetString("SavingErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The saveAsToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void saveAsToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                var saveFileDialog = new SaveFileDialog();
                saveFileDialog.Filter = Program.ResourceManager.GetString("FileFilter");
                // Nothing happens when the dialog is cancelled. The current path and the dirty
                // state stay as they were.
                if (saveFileDialog.ShowDialog() == DialogResult.OK)
                {
                    LoadGridInXmlFile();
                    _xmlDoc.Save(saveFileDialog.FileName);
                    // The path changes only after a successful save, so a failed Save As keeps the
                    // old path. The setter adjusts the status label only if the document was
                    // dirty.
                    Program.XmlFilePath = saveFileDialog.FileName;
                    IsDirty = false;
                }

            }
            catch (IOException)
            {
                MessageBox.Show(this, Program.ResourceManager.GetString("SavingErrorMsg"), Program.ResourceManager.GetString("SavingErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// The openToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void openToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The prompt is Yes/No, so there is no cancel. After "Yes" the save is tried and
                // the open goes on even if saving failed.
                if (_xmlDoc != null && IsDirty)
                    if (MessageBox.Show(Program.ResourceManager.GetString("SaveChangesQuestion"), Program.ResourceManager.GetString("OpenFileCaption"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                        saveToolStripMenuItem_Click(sender, e);

                var fileDialog = new OpenFileDialog();
                fileDialog.Filter = Program.ResourceManager.GetString("FileFilter");
                if (fileDialog.ShowDialog() == DialogResult.OK)
                {
                    // The file name is set as Program.XmlFilePath before loading, so after a
                    // failed load it still holds that file's path.
                    if (!string.IsNullOrEmpty(fileDialog.FileName))
                    {
                        Program.XmlFilePath = fileDialog.FileName;
                        LoadXmlFile();
                    }

                }
            }
            catch (IOException)
            {
                // The IOException message is shown, and InitializeMembers then leaves the empty
                // no-file view.
                MessageBox.Show(this, Program.ResourceManager.GetString("OpenFileErrorMsg"), Program.ResourceManager.GetString("OpenFileErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
                InitializeMembers();
            }
            catch (XmlException)
            {
                // XmlException covers malformed XML, an unknown ObjectType name, and an Attribute
                // element without a Value. Tree and rows loaded so far are cleared before the
                // message.
                ctrlTreeView.Nodes.Clear();
                dataGridView.Rows.Clear();
                // The localized message is used as a format string, with the localized caption
                // text as argument 0. The box title itself is the literal "XML Error".
                MessageBox.Show(this, string.Format(Program.ResourceManager.GetString("OpenFileXmlErrorMsg"), Program.ResourceManager.GetString("OpenFileXmlErrorCaption")), "XML Error", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                InitializeMembers();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Any other failure shows the full exception text and also resets the view.
                InitializeMembers();
            }

        }

        /// <summary>
        /// The closeToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void closeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // Close raises FormClosing, so the unsaved-changes prompt still applies and may
                // keep the form open.
                Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The languageConfigurationToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void languageConfigurationToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The dialog is modal with this form as its owner.
                new LanguageConfig().ShowDialog(this);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The aboutRessourcesManagerToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void aboutRessourcesManagerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The dialog is modal with this form as its owner.
                new About().ShowDialog(this);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The hideLeafWithThatCantBeTransalateToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void hideLeafWithThatCantBeTransalateToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The flag is read only while loading. The menu item's check mark changes by
                // itself through CheckOnClick, and both start checked.
                _hideLeafThatCantBeTranlated = !_hideLeafThatCantBeTranlated;
                // Reloading would throw away unsaved edits, so a dirty document is left alone and
                // the user is told to reload. The new setting then takes effect on the next load.
                if (IsDirty)
                    MessageBox.Show(this, Program.ResourceManager.GetString("ReloadFileForModification"), Program.ResourceManager.GetString("ProgramName"), MessageBoxButtons.OK, MessageBoxIcon.Information);
                else
                    LoadXmlFile();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The massTransfertToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void massTransfertToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The dialog is modal with this form as its owner.
                new TransfertTool().ShowDialog(this);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The findToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void findToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The dialog is modal with this form as its owner.
                new Finder().ShowDialog(this);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The findAndReplaceToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void findAndReplaceToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The dialog is modal with this form as its owner.
                new Replacer().ShowDialog(this);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The collapseCurrentNodeToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void collapseCurrentNodeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // Only the selected node collapses. Its descendants keep their own expanded state.
                if (ctrlTreeView.SelectedNode != null)
                    ctrlTreeView.SelectedNode.Collapse();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The expendCurrentNodeToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void expendCurrentNodeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                if (ctrlTreeView.SelectedNode != null)
                {
                    // ExpandAll can open a whole subtree at once, so drawing is suspended and the
                    // wait cursor shown while it runs.
                    UseWaitCursor = true;
                    Program.SuspendDrawing(this);
                    ctrlTreeView.SelectedNode.ExpandAll();
                    Program.ResumeDrawing(this);
                    UseWaitCursor = false;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The copyToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void copyToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The context menu's Copy uses the in-form clipboard, which keeps row and column
                // positions. The Clipboard submenu and the keyboard shortcuts use the system
                // clipboard.
                CopyCurrentRowSelectionToCustomClipboard();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The pasteToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void pasteToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The paste takes its values from the in-form clipboard filled by Copy.
                PasteCustomClipboardToCurrentRowSelection();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The copyToClipboardToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void copyToClipboardToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                // The copy goes to the system clipboard as tab-separated text.
                CopyCurrentRowSelectionToClipboard();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The pasteFromClipboardToolStripMenuItem1_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void pasteFromClipboardToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            try
            {
                // The paste reads tab-separated text from the system clipboard.
                PasteClipboardToCurrentRowSelection();
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// The clearToolStripMenuItem_Click
        /// </summary>
        /// <param name="sender">The <see cref="object"/></param>
        /// <param name="e">The <see cref="EventArgs"/></param>
        private void clearToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                if (dataGridView.SelectedCells == null)
                    return;
                // An open editor is committed first, so it cannot write its text back over the
                // cleared cell when the cell is left.
                dataGridView.EndEdit();
                foreach (DataGridViewCell cell in dataGridView.SelectedCells)
                {
                    if (!cell.ReadOnly)
                    {
                        // Cells are set to an empty string, not null. CopyColumnData's skip mode
                        // treats them as empty, and the read-only fixed columns are left
                        // untouched.
                        cell.Value = string.Empty;
                        IsDirty = true;
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

    }
}
