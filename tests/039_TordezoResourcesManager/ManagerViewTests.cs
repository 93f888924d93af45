/*
 * Opens the resource manager's windows in this process. Write022File saves a small translation
 * file with ResourcesXmlManager. Open points Program's static fields at English resources and that
 * file, then shows a ManagerView. The tests reach private fields and handlers by reflection
 * through Get and Call. They check the tree and grid built from the file, find and replace, cell
 * edits, clipboard menu actions, key handling, the Finder and TransfertTool dialogs, and the
 * starting language chosen from Main's argument.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Tordezo.Resources.Manager;
using Tordezo.Resources.XmlManagement;
using Xunit;

// Run under xvfb-run: each test opens the program's windows.
public class ManagerViewTests
{
    /// <summary>
    /// Combining all four flags lets members be found by name whether they are private, public,
    /// static or instance.
    /// </summary>
    const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static;
    static readonly Assembly Exe = typeof(ManagerView).Assembly;
    /// <summary>
    /// Program is reached through the assembly by its full name rather than through typeof.
    /// </summary>
    static readonly Type Program = Exe.GetType("Tordezo.Resources.Manager.Program");

    // A file as 022 writes it: a form with a caption, a translated button, an untranslatable picture, and a page.
    static string Write022File()
    {
        // The control type is passed as an int, so the enum is cast; 1033 is English and 1036 is
        // French.
        var form = new TranslatedControl("frmCustomer", null, Guid.NewGuid().ToString("B"), (int)ObjectType.Form);
        form.SetTranslation("Caption", 1033, "Customer");
        form.SetTranslation("Caption", 1036, "Client");
        TranslatedControl save = form.SetChildControl("cmdSave");
        save.SetTranslation("Text", 1033, "Save");
        save.SetTranslation("Text", 1036, "Enregistrer");
        save.SetTranslation("ToolTipText", 1033, "Save the customer");
        // picLogo is added without any translation.
        form.SetChildControl("picLogo");
        var page = new TranslatedControl("pgMain", null, Guid.NewGuid().ToString("B"), (int)ObjectType.Page);
        page.SetTranslation("Description", 1033, "Main page");
        // GetTempFileName creates the file, and the manager then writes the XML into it.
        string file = Path.GetTempFileName();
        ResourcesXmlManager.CreateXmlFileFromRootsControls(new TranslationControlSet(new[] { form, page }), 1, file);
        return file;
    }

    /// <summary>
    /// ThreadStatic keeps one flag per thread, so each thread adds the Idle handler once instead of
    /// once per Open.
    /// </summary>
    [ThreadStatic] static bool _guarded;

    // An error box the program shows would wait for a click: close it, so the test fails instead of hanging.
    static void CloseMessageBoxes()
    {
        if (_guarded) return;
        _guarded = true;
        // The handler is never removed, so every later box on this thread is closed as soon as the
        // loop goes idle.
        Application.Idle += (s, e) =>
        {
            foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                box.Close();
        };
    }

    static ManagerView Open(string file)
    {
        CloseMessageBoxes();
        // Points the program's resource manager at the English text_en resources and gives the
        // view the file it loads.
        Program.GetField("ResourceManager").SetValue(null, Exe.GetType("Tordezo.Resources.Manager.text_en").GetProperty("ResourceManager", Any).GetValue(null));
        Program.GetField("XmlFilePath").SetValue(null, file);
        var view = new ManagerView();
        view.Show();
        // DoEvents processes pending window messages before the test reads the controls.
        Application.DoEvents();
        return view;
    }

    static T Get<T>(object o, string field) { return (T)o.GetType().GetField(field, Any).GetValue(o); }
    static object Call(object o, string method, params object[] args) { return o.GetType().GetMethod(method, Any).Invoke(o, args); }
    /// <summary>
    /// Builds the FindType that tells Find which language column to search.
    /// </summary>
    static object LookIn(int lcid) { return Activator.CreateInstance(Exe.GetType("Tordezo.Resources.Manager.FindType"), lcid); }

    static DataGridViewRow Row(ManagerView view, string control, string type)
    {
        // Single throws if no row, or more than one row, matches the control and translation type.
        return Get<DataGridView>(view, "dataGridView").Rows.Cast<DataGridViewRow>()
            .Single(r => (string)r.Cells["Control"].Value == control && (string)r.Cells["TranslationType"].Value == type);
    }

    [Fact]
    public void Opens022FileAsTreeAndGridWithAColumnPerLanguage()
    {
        using (ManagerView view = Open(Write022File()))
        {
            var grid = Get<DataGridView>(view, "dataGridView");
            // The 4 rows are the form Caption, cmdSave Text, cmdSave ToolTipText (shown as
            // ToolTip) and the page Description; picLogo adds none.
            Assert.Equal(4, grid.Rows.Count);
            Assert.Equal("Save", Row(view, "cmdSave", "Text").Cells["1033"].Value);
            Assert.Equal("Enregistrer", Row(view, "cmdSave", "Text").Cells["1036"].Value);
            // cmdSave has no French tooltip, so that cell holds null rather than an empty string.
            Assert.Null(Row(view, "cmdSave", "ToolTip").Cells["1036"].Value);

            // The first root node holds every root control under it.
            TreeNode all = Get<TreeView>(view, "ctrlTreeView").Nodes[0];
            TreeNode form = all.Nodes[0];
            Assert.Equal(new[] { "frmCustomer", "pgMain" }, all.Nodes.Cast<TreeNode>().Select(n => n.Text));
            Assert.Equal("form", form.ImageKey);
            Assert.Equal("detail", all.Nodes[1].ImageKey);
            // The picture has nothing to translate: hidden by default.
            Assert.Equal(new[] { "Caption", "cmdSave" }, form.Nodes.Cast<TreeNode>().Select(n => n.Text));
        }
    }

    [Fact]
    public void FindsReplacesAllInOneLanguageAndSavesWhat022ReadsBack()
    {
        string file = Write022File();
        using (ManagerView view = Open(file))
        {
            object none = Enum.Parse(Exe.GetType("Tordezo.Resources.Manager.FindOptionEnum"), "None");
            var grid = Get<DataGridView>(view, "dataGridView");
            // Starts below the current row, then wraps to the first.
            Assert.True((bool)Call(view, "Find", "customer", LookIn(1033), none));
            Assert.Equal("Save the customer", grid.CurrentCell.Value);
            Assert.True((bool)Call(view, "Find", "customer", LookIn(1033), none));
            Assert.Equal("Customer", grid.CurrentCell.Value);

            // Two English cells contain "Save", the Text "Save" and the tooltip "Save the
            // customer"; the French "Enregistrer" is left alone.
            Assert.Equal(2, Call(view, "ReplaceAll", "Save", "Store", LookIn(1033), none));
            // The menu handler is called directly, as a click on it would call it.
            Call(view, "saveToolStripMenuItem_Click", view, EventArgs.Empty);
        }

        // Get(0) is the form, the first root written.
        TranslatedControl save = ResourcesXmlManager.CreateRootsControlsFromXmlDocument(file).Get(0).GetChildControl("cmdSave");
        Assert.Equal(new[] { "Store", "Enregistrer" }, save.GetPropertyByName("Text").Translations.Select(t => t.Text));
        Assert.Equal("Store the customer", save.GetPropertyByName("ToolTipText").Translations.Single().Text);
    }

    // A text typed in a cell marks the file unsaved: Close asks (the box closed as Cancel keeps the window), Save writes it.
    [Fact]
    public void TypedEditIsAskedAboutOnCloseAndSaved()
    {
        string file = Write022File();
        using (ManagerView view = Open(file))
        {
            var grid = Get<DataGridView>(view, "dataGridView");
            grid.CurrentCell = Row(view, "cmdSave", "ToolTip").Cells["1036"];
            // BeginEdit(true) opens the editor with its text selected; setting the editor text and
            // calling EndEdit commits it the way typing would.
            grid.BeginEdit(true);
            grid.EditingControl.Text = "Enregistrer le client";
            grid.EndEdit();
            Assert.True(view.IsDirty);
            view.Close();
            Assert.True(view.Visible);
            Call(view, "saveToolStripMenuItem_Click", view, EventArgs.Empty);
        }

        TranslatedControl save = ResourcesXmlManager.CreateRootsControlsFromXmlDocument(file).Get(0).GetChildControl("cmdSave");
        // The English tooltip stays first, and the new French text is added after it.
        Assert.Equal(new[] { "Save the customer", "Enregistrer le client" }, save.GetPropertyByName("ToolTipText").Translations.Select(t => t.Text));
    }

    // The release of Ctrl+V's V reaches the grid as the user lets go (Ctrl often first): it opens no cell editor.
    [Fact]
    public void PasteKeyOpensNoCellEditor()
    {
        using (ManagerView view = Open(Write022File()))
        {
            var grid = Get<DataGridView>(view, "dataGridView");
            grid.CurrentCell = Row(view, "cmdSave", "Text").Cells["1036"];
            grid.Focus();
            // 0x101 is WM_KEYUP, and the key code V goes in wParam.
            var up = Message.Create(grid.Handle, 0x101, (IntPtr)(int)Keys.V, IntPtr.Zero);
            // ProcessKeyMessage is not public, so it is invoked by reflection with the message, as
            // the message loop would pass it.
            typeof(Control).GetMethod("ProcessKeyMessage", Any).Invoke(grid, new object[] { up });
            Assert.False(grid.IsCurrentCellInEditMode);
        }
    }

    // Paste and Delete from the menu on the current cell, whose editor a click opened, hold once the cell is left.
    [Fact]
    public void MenuPasteAndDeleteHoldOverAnOpenCellEditor()
    {
        using (ManagerView view = Open(Write022File()))
        {
            var grid = Get<DataGridView>(view, "dataGridView");
            grid.CurrentCell = Row(view, "cmdSave", "ToolTip").Cells["1033"];
            // Copies the English tooltip "Save the customer".
            Call(view, "copyToolStripMenuItem_Click", view, EventArgs.Empty);
            grid.CurrentCell = Row(view, "cmdSave", "Text").Cells["1036"];
            grid.BeginEdit(true);
            // Pastes while the editor of the French Text cell is still open.
            Call(view, "pasteToolStripMenuItem_Click", view, EventArgs.Empty);
            grid.CurrentCell = Row(view, "frmCustomer", "Caption").Cells["1036"];
            grid.BeginEdit(true);
            Call(view, "clearToolStripMenuItem_Click", view, EventArgs.Empty);
            // Leaving the cell ends the open edit, which must not bring back the old text over the
            // cleared value.
            grid.CurrentCell = Row(view, "cmdSave", "ToolTip").Cells["1033"];

            Assert.Equal("Save the customer", Row(view, "cmdSave", "Text").Cells["1036"].Value);
            // The cleared cell holds an empty string, not null.
            Assert.Equal("", Row(view, "frmCustomer", "Caption").Cells["1036"].Value);
        }
    }

    // A whole row copied from the menu, its number and id cells included, pastes its texts onto another row.
    [Fact]
    public void MenuCopyOfAWholeRowPastesItsTextsOnAnother()
    {
        using (ManagerView view = Open(Write022File()))
        {
            var grid = Get<DataGridView>(view, "dataGridView");
            grid.ClearSelection();
            // Every cell of the row is selected, including the position and id columns.
            foreach (DataGridViewCell cell in Row(view, "cmdSave", "Text").Cells)
                cell.Selected = true;
            Call(view, "copyToolStripMenuItem_Click", view, EventArgs.Empty);
            // The paste starts from the Position column, yet the texts land only in the language
            // columns.
            grid.CurrentCell = Row(view, "frmCustomer", "Caption").Cells["Position"];
            Call(view, "pasteToolStripMenuItem_Click", view, EventArgs.Empty);

            Assert.Equal("Save", Row(view, "frmCustomer", "Caption").Cells["1033"].Value);
            Assert.Equal("Enregistrer", Row(view, "frmCustomer", "Caption").Cells["1036"].Value);
        }
    }

    // Find opens again after the language last looked in was taken off the list.
    [Fact]
    public void FindOpensAfterTheLanguageLastLookedInIsRemoved()
    {
        using (ManagerView view = Open(Write022File()))
        {
            // A third language, 3082, is added so that the last Look in entry can be removed
            // later.
            view.SetLanguagesColumn(new[] { 1033, 1036, 3082 });
            using (var finder = new Finder())
            {
                finder.Show(view);
                var lookIn = Get<ComboBox>(finder, "cmbLookIn");
                lookIn.SelectedIndex = lookIn.Items.Count - 1;
                finder.Close();
            }
            // 3082 is dropped, so the Finder opened next starts at the first entry instead.
            view.SetLanguagesColumn(new[] { 1033, 1036 });
            using (var finder = new Finder())
            {
                finder.Show(view);
                Assert.Equal(0, Get<ComboBox>(finder, "cmbLookIn").SelectedIndex);
            }
        }
    }

    [Fact]
    public void TransferFillsOnlyTheEmptyCellsOfTheCheckedLanguage()
    {
        using (ManagerView view = Open(Write022File()))
        using (var tool = new TransfertTool())
        {
            // English is chosen as the source and French is checked as the target.
            tool.Show(view);
            Get<ListBox>(tool, "lstFrom").SelectedItem = new CultureInfo(1033);
            var to = Get<CheckedListBox>(tool, "lstTo");
            to.SetItemChecked(to.Items.IndexOf(new CultureInfo(1036)), true);
            Call(tool, "cmdOk_Click", tool, EventArgs.Empty);

            // The French tooltip was empty, so it gets the English text, while the French Text
            // keeps "Enregistrer".
            Assert.Equal("Save the customer", Row(view, "cmdSave", "ToolTip").Cells["1036"].Value);
            Assert.Equal("Enregistrer", Row(view, "cmdSave", "Text").Cells["1036"].Value);
            Assert.True(view.IsDirty);
        }
    }

    [Theory]
    [InlineData("1036", "Gestionnaire de ressources Tordezo", "&Fichier")]
    [InlineData("3082", "Tordezo Resources Manager", "&File")]
    public void StartsInFrenchForAFrenchLanguageElseInEnglish(string lcid, string title, string fileMenu)
    {
        // A null path makes Main open the window without a file.
        Program.GetField("XmlFilePath").SetValue(null, null);
        string seenTitle = null, seenMenu = null;
        // The handler records each open form's title and first menu caption, then closes the form
        // so that Main can return.
        EventHandler idle = (s, e) =>
        {
            foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
            {
                seenTitle = form.Text;
                seenMenu = form.MainMenuStrip.Items[0].Text;
                form.Close();
            }
        };
        Application.Idle += idle;
        // Main takes the LCID as a string: 1036 starts in French, and 3082, which is Spanish,
        // starts in English.
        try { Program.GetMethod("Main", Any).Invoke(null, new object[] { new[] { lcid } }); }
        finally { Application.Idle -= idle; }

        Assert.Equal(title, seenTitle);
        Assert.Equal(fileMenu, seenMenu);
    }
}
