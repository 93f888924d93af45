// Plain stand-in for Actipro SyntaxEditor (ActiproSoftware.SyntaxEditor), which no registry serves.
// Written from the Tordezo callers only (011's FreeQueryBuilder, 040's ScriptEditor): a multi-line TextBox with
// the Actipro names the callers use - its document (text, lines, bookmarks, undo/redo, find/replace, incremental
// search), the caret, a plain lexer telling identifiers from other characters, and an IntelliPrompt member list
// and tip. The language file is read but not interpreted: the language takes its name from the file name.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using ActiproSoftware.ComponentModel;

namespace ActiproSoftware.ComponentModel
{
    public class KeyedHierarchyObjectBase
    {
        public KeyedHierarchyObjectBase(string key) { Key = key; }
        public string Key { get; }
    }
}

namespace ActiproSoftware.WinUICore
{
    public class ViewSplitter { public enum UIViewSplitterType { None, ViewSplitter } }
}

namespace ActiproSoftware.SyntaxEditor
{
    public enum LineEndStyle { Unchanged, CrLf, Lf }
    public enum FindReplaceSearchType { Normal, RegularExpressions }
    public enum IncrementalSearchEventType { Begin, Find, End, Replace }

    public class SyntaxLanguage : KeyedHierarchyObjectBase
    {
        public SyntaxLanguage(string key) : base(key) { }
        /// <summary>The plain lexer's tokens: 0 other characters, 1 identifiers.</summary>
        public KeyedHierarchyObjectBase[] LexicalTokens { get; } = { new KeyedHierarchyObjectBase("DefaultToken"), new KeyedHierarchyObjectBase("IdentifierToken") };
    }

    public class Character
    {
        internal Character(char c) { Char = c; TokenIndex = SyntaxEditor.IsWordChar(c) ? 1 : 0; }
        public char Char { get; }
        public int LanguageIndex => 0;
        public int TokenIndex { get; }
    }

    public class Position
    {
        internal Position(int line, int character) { Line = line; Character = character; }
        public int Line { get; }
        public int Character { get; }
    }

    public class Selection
    {
        readonly TextBox _box;
        internal Selection(TextBox box) { _box = box; }
        public int FirstOffset => _box.SelectionStart;
        /// <summary>Counted on the selected text: Mono's SelectionLength counts more than the text across line breaks.</summary>
        public int LastOffset => _box.SelectionStart + _box.SelectedText.Length;
        public Position FirstPosition => SyntaxEditor.PositionOf(_box, FirstOffset);
        public Position EndPosition => SyntaxEditor.PositionOf(_box, LastOffset);
    }

    public class Caret
    {
        readonly TextBox _box;
        internal Caret(TextBox box) { _box = box; }
        public int Offset => _box.SelectionStart;
        public Position DisplayPosition { get { var p = SyntaxEditor.PositionOf(_box, Offset); return new Position(p.Line + 1, p.Character + 1); } }
        public int DisplayCharacterColumn => DisplayPosition.Character;
    }

    public class Indicator { public virtual string Name => GetType().Name; }
    public class BookmarkIndicator : Indicator { public const string DefaultName = "Bookmark"; public override string Name => DefaultName; }
    public class GrammarErrorIndicator : Indicator { }

    /// <summary>Indicators of one line (or of the document), by name.</summary>
    public class IndicatorCollection
    {
        internal readonly List<Tuple<string, int>> Marks;
        readonly int _line;
        internal IndicatorCollection(List<Tuple<string, int>> marks, int line) { Marks = marks; _line = line; }
        public bool Contains(string name) => Marks.Any(m => m.Item1 == name && (_line < 0 || m.Item2 == _line));
        public void Clear(string name) => Marks.RemoveAll(m => m.Item1 == name && (_line < 0 || m.Item2 == _line));
        public void Add(Indicator indicator, int line) => Marks.Add(Tuple.Create(indicator.Name, line));
    }

    public class DocumentLine
    {
        internal DocumentLine(IndicatorCollection indicators) { Indicators = indicators; }
        public IndicatorCollection Indicators { get; }
    }

    /// <summary>Undo or redo entries, most recent last.</summary>
    public class UndoableActionStack
    {
        internal readonly List<string> Texts = new List<string>();
        public int Count => Texts.Count;
        public string GetName(int index) => "Typing";
    }

    public class UndoRedoManager
    {
        readonly SyntaxEditor _editor;
        internal string Last = "";
        internal UndoRedoManager(SyntaxEditor editor) { _editor = editor; }
        public UndoableActionStack UndoStack { get; } = new UndoableActionStack();
        public UndoableActionStack RedoStack { get; } = new UndoableActionStack();
        public void Undo() => Move(UndoStack, RedoStack);
        public void Redo() => Move(RedoStack, UndoStack);
        void Move(UndoableActionStack from, UndoableActionStack to)
        {
            if (from.Count == 0) return;
            var text = from.Texts[from.Count - 1];
            from.Texts.RemoveAt(from.Count - 1);
            to.Texts.Add(Last);
            _editor.SetTextKeepingUndo(text);
        }
    }

    public class FindReplaceOptions
    {
        public string FindText { get; set; } = "";
        public string ReplaceText { get; set; } = "";
        public bool MatchCase { get; set; }
        public bool MatchWholeWord { get; set; }
        public bool SearchUp { get; set; }
        public FindReplaceSearchType SearchType { get; set; }
    }

    public class FindReplaceResultSet
    {
        internal FindReplaceResultSet(int count, bool pastEnd, bool pastStart) { Count = count; PastEndOfDocument = pastEnd; PastSearchStartOffset = pastStart; }
        public int Count { get; }
        public bool PastEndOfDocument { get; }
        public bool PastSearchStartOffset { get; }
    }

    public class IncrementalSearch
    {
        readonly SyntaxEditor _editor;
        bool _active;
        internal IncrementalSearch(SyntaxEditor editor) { _editor = editor; }
        public bool SearchUp { get; set; }
        public string FindText { get; set; } = "";
        public bool Active
        {
            get => _active;
            set
            {
                if (_active == value) return;
                _active = value;
                if (value) FindText = "";
                _editor.OnIncrementalSearch(new IncrementalSearchEventArgs(value ? IncrementalSearchEventType.Begin : IncrementalSearchEventType.End, 0));
            }
        }
        /// <summary>Selects the next (or previous) occurrence of FindText from the caret.</summary>
        public void PerformSearch()
        {
            var options = new FindReplaceOptions { FindText = FindText, SearchUp = SearchUp };
            int found = FindText.Length == 0 ? 0 : _editor.Document.FindReplace.Search(options, true).Count;
            _editor.OnIncrementalSearch(new IncrementalSearchEventArgs(IncrementalSearchEventType.Find, found));
        }
    }

    public class FindReplace
    {
        readonly SyntaxEditor _editor;
        internal FindReplace(SyntaxEditor editor) { _editor = editor; IncrementalSearch = new IncrementalSearch(editor); }
        public IncrementalSearch IncrementalSearch { get; }

        Regex Pattern(FindReplaceOptions o)
        {
            var find = o.SearchType == FindReplaceSearchType.RegularExpressions ? o.FindText : Regex.Escape(o.FindText ?? "");
            if (o.MatchWholeWord) find = @"\b" + find + @"\b";
            return new Regex(find, (o.MatchCase ? RegexOptions.None : RegexOptions.IgnoreCase) | RegexOptions.Multiline);
        }

        /// <summary>Selects the next match after the selection (before it when searching up), wrapping round.</summary>
        internal FindReplaceResultSet Search(FindReplaceOptions o, bool fromSelectionStart)
        {
            var box = _editor;
            var matches = Pattern(o).Matches(box.Text).Cast<Match>().Where(m => m.Length > 0).ToList();
            if (matches.Count == 0) return new FindReplaceResultSet(0, false, false);
            int from = o.SearchUp ? box.SelectionStart : (fromSelectionStart ? box.SelectionStart : box.SelectionStart + box.SelectionLength);
            Match hit = o.SearchUp ? matches.LastOrDefault(m => m.Index < from) : matches.FirstOrDefault(m => m.Index >= from);
            bool wrapped = hit == null;
            if (wrapped) hit = o.SearchUp ? matches.Last() : matches.First();
            box.Select(hit.Index, hit.Length);
            box.ScrollToCaret();
            return new FindReplaceResultSet(1, wrapped && !o.SearchUp, wrapped && o.SearchUp);
        }

        public FindReplaceResultSet Find(FindReplaceOptions options) => Search(options, false);

        /// <summary>Replaces the selection when it matches, then finds the next match.</summary>
        public FindReplaceResultSet Replace(FindReplaceOptions options)
        {
            var m = Pattern(options).Match(_editor.SelectedText);
            if (_editor.SelectionLength > 0 && m.Success && m.Length == _editor.SelectionLength)
                _editor.SelectedText = options.SearchType == FindReplaceSearchType.RegularExpressions ? m.Result(options.ReplaceText) : options.ReplaceText;
            return Search(options, false);
        }

        public FindReplaceResultSet ReplaceAll(FindReplaceOptions options)
        {
            var regex = Pattern(options);
            int count = regex.Matches(_editor.Text).Count;
            if (count > 0)
                _editor.Text = options.SearchType == FindReplaceSearchType.RegularExpressions
                    ? regex.Replace(_editor.Text, options.ReplaceText) : regex.Replace(_editor.Text, m => options.ReplaceText);
            return new FindReplaceResultSet(count, false, false);
        }

        /// <summary>Bookmarks every line holding a match.</summary>
        public FindReplaceResultSet MarkAll(FindReplaceOptions options) => MarkAll(options, typeof(BookmarkIndicator));
        public FindReplaceResultSet MarkAll(FindReplaceOptions options, Type indicatorType)
        {
            var matches = Pattern(options).Matches(_editor.Text);
            var indicator = (Indicator)Activator.CreateInstance(indicatorType);
            foreach (Match m in matches) _editor.Document.Indicators.Add(indicator, SyntaxEditor.PositionOf(_editor, m.Index).Line);
            return new FindReplaceResultSet(matches.Count, false, false);
        }
    }

    /// <summary>The view over the text: selection and the editing commands on it.</summary>
    public class EditorView
    {
        readonly SyntaxEditor _editor;
        internal EditorView(SyntaxEditor editor) { _editor = editor; Selection = new Selection(editor); }
        public Selection Selection { get; }
        public string SelectedText { get => _editor.SelectedText; set => _editor.SelectedText = value; }
        public void CopyToClipboard() => _editor.Copy();
        public void CutToClipboard() => _editor.Cut();
        public void PasteFromClipboard() => _editor.Paste();
        public void Delete() { if (_editor.SelectionLength == 0 && _editor.SelectionStart < _editor.TextLength) _editor.SelectionLength = 1; _editor.SelectedText = ""; }
        public void ChangeCharacterCasing(CharacterCasing casing) => _editor.SelectedText = casing == CharacterCasing.Upper ? _editor.SelectedText.ToUpper() : casing == CharacterCasing.Lower ? _editor.SelectedText.ToLower() : _editor.SelectedText;
        public void CommentLines(string prefix) => EachLine(l => prefix + l);
        public void UncommentLines(string prefix) => EachLine(l => l.TrimStart().StartsWith(prefix) ? l.Remove(l.IndexOf(prefix, StringComparison.Ordinal), prefix.Length) : l);
        public void Indent() => EachLine(l => "\t" + l);
        public void Outdent() => EachLine(l => l.StartsWith("\t") ? l.Substring(1) : l.StartsWith(new string(' ', _editor.CharsInTab)) ? l.Substring(_editor.CharsInTab) : l.TrimStart(' '));
        public void DeleteHorizontalWhitespace()
        {
            int start = _editor.SelectionStart, a = start, b = start;
            var text = _editor.Text;
            while (a > 0 && (text[a - 1] == ' ' || text[a - 1] == '\t')) a--;
            while (b < text.Length && (text[b] == ' ' || text[b] == '\t')) b++;
            _editor.Select(a, b - a);
            _editor.SelectedText = "";
        }
        public void GotoNextLineIndicator(string name) => GotoIndicator(name, true);
        public void GotoPreviousLineIndicator(string name) => GotoIndicator(name, false);

        void GotoIndicator(string name, bool next)
        {
            int line = Selection.FirstPosition.Line;
            var lines = _editor.Document.Indicators.Marks.Where(m => m.Item1 == name).Select(m => m.Item2).OrderBy(l => l).ToList();
            if (lines.Count == 0) return;
            int target = next ? lines.Where(l => l > line).DefaultIfEmpty(lines.First()).First() : lines.Where(l => l < line).DefaultIfEmpty(lines.Last()).Last();
            _editor.Select(SyntaxEditor.LineStart(_editor, target), 0);
            _editor.ScrollToCaret();
        }

        /// <summary>Rewrites every line the selection touches; a selection that ends at the start of a line does not take that line.</summary>
        void EachLine(Func<string, string> change)
        {
            int first = Selection.FirstPosition.Line, last = Selection.EndPosition.Line;
            if (last > first && Selection.EndPosition.Character == 0) last--;
            var lines = _editor.Lines;
            for (int i = first; i <= last && i < lines.Length; i++) lines[i] = change(lines[i]);
            int start = SyntaxEditor.LineStart(_editor, first);
            _editor.Text = string.Join(Environment.NewLine, lines);
            _editor.Select(start, (last + 1 < lines.Length ? SyntaxEditor.LineStart(_editor, last + 1) : _editor.TextLength) - start);
        }
    }

    public class Document
    {
        readonly SyntaxEditor _editor;
        readonly List<Tuple<string, int>> _marks = new List<Tuple<string, int>>();
        internal Document(SyntaxEditor editor)
        {
            _editor = editor;
            CurrentView = new EditorView(editor);
            UndoRedo = new UndoRedoManager(editor);
            FindReplace = new FindReplace(editor);
            Indicators = new IndicatorCollection(_marks, -1);
        }
        public string Text { get => _editor.Text; set => _editor.Text = value; }
        public EditorView CurrentView { get; }
        public UndoRedoManager UndoRedo { get; }
        public FindReplace FindReplace { get; }
        public IndicatorCollection Indicators { get; }
        public DocumentLine[] Lines => Enumerable.Range(0, Math.Max(_editor.Lines.Length, 1)).Select(i => new DocumentLine(new IndicatorCollection(_marks, i))).ToArray();
        /// <summary>The characters of the text and a closing line break, so the caret's offset always has one.</summary>
        public Character[] Characters => (_editor.Text + "\n").Select(c => new Character(c)).ToArray();
        public Rectangle DisplayRectangle => _editor.ClientRectangle;
        public int HorizontalSplitPosition { get; set; }
        public int VerticalSplitPosition { get; set; }
        public bool HasHorizontalSplit => HorizontalSplitPosition > 0;
        public bool HasVerticalSplit => VerticalSplitPosition > 0;
    }

    public class IntelliPromptMemberListItem
    {
        public IntelliPromptMemberListItem(string text, int imageIndex) { Text = text; ImageIndex = imageIndex; }
        public string Text { get; }
        public int ImageIndex { get; }
    }

    /// <summary>A list of names shown under the caret; choosing one puts it in place of the word being typed.</summary>
    public class IntelliPromptMemberList
    {
        readonly SyntaxEditor _editor;
        readonly List<IntelliPromptMemberListItem> _items = new List<IntelliPromptMemberListItem>();
        ListBox _box;
        internal IntelliPromptMemberList(SyntaxEditor editor) { _editor = editor; }
        public ImageList ImageList { get; set; }
        public int Count => _items.Count;
        public IntelliPromptMemberListItem this[int index] => _items[index];
        public void Add(IntelliPromptMemberListItem item) => _items.Add(item);
        public void Clear() => _items.Clear();
        public bool Visible => _box != null && _box.Visible;

        public void Show()
        {
            Close();
            var form = _editor.FindForm();
            if (form == null || _items.Count == 0) return;
            _box = new ListBox { Width = 200, Height = 120 };
            _box.Items.AddRange(_items.Select(i => (object)i.Text).ToArray());
            _box.SelectedIndex = 0;
            var caret = _editor.GetPositionFromCharIndex(Math.Max(0, _editor.SelectionStart - 1));
            _box.Location = form.PointToClient(_editor.PointToScreen(new Point(caret.X, caret.Y + _editor.Font.Height + 2)));
            _box.DoubleClick += (s, e) => Choose();
            _box.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter || e.KeyCode == Keys.Tab) { Choose(); e.Handled = true; } else if (e.KeyCode == Keys.Escape) Close(); };
            _box.LostFocus += (s, e) => Close();
            form.Controls.Add(_box);
            _box.BringToFront();
            _box.Focus();
        }

        void Choose()
        {
            var text = _box?.SelectedItem as string;
            if (text != null)
            {
                _editor.SelectWordBeforeCaret();
                _editor.SelectedText = text;
            }
            Close();
            _editor.Focus();
        }

        void Close()
        {
            if (_box == null) return;
            var closing = new CancelEventArgs();
            _editor.OnMemberListClosing(closing);
            var box = _box;
            _box = null;
            box.Parent?.Controls.Remove(box);
            box.Dispose();
        }
    }

    public class IntelliPromptInfoTip
    {
        readonly ToolTip _tip = new ToolTip();
        readonly Control _owner;
        internal IntelliPromptInfoTip(Control owner) { _owner = owner; }
        internal void Show(string text, Point at) => _tip.Show(text, _owner, at.X, at.Y + _owner.Font.Height + 2, 5000);
        public void Hide() => _tip.Hide(_owner);
    }

    public class IntelliPrompt
    {
        internal IntelliPrompt(SyntaxEditor editor) { MemberList = new IntelliPromptMemberList(editor); InfoTip = new IntelliPromptInfoTip(editor); }
        public IntelliPromptMemberList MemberList { get; }
        public IntelliPromptInfoTip InfoTip { get; }
    }

    public class PrintSettings { public System.Drawing.Printing.PrintDocument PrintDocument { get; } = new System.Drawing.Printing.PrintDocument(); }

    public class TextRange { internal TextRange(int min, int max) { Min = min; Max = max; } public int Min { get; } public int Max { get; } }

    public class DocumentModificationEventArgs : EventArgs { }
    public class SelectionEventArgs : EventArgs { }
    public class TriggerEventArgs : EventArgs { public TriggerEventArgs(KeyedHierarchyObjectBase trigger) { Trigger = trigger; } public KeyedHierarchyObjectBase Trigger { get; } }
    public class IntelliPromptQuickInfoEventArgs : EventArgs
    {
        public IntelliPromptQuickInfoEventArgs(TextRange range) { TokenRange = range; }
        public TextRange TokenRange { get; }
        public string ToolTipText { get; set; }
    }
    public class IncrementalSearchEventArgs : EventArgs
    {
        public IncrementalSearchEventArgs(IncrementalSearchEventType type, int found) { EventType = type; ResultSet = new FindReplaceResultSet(found, false, false); }
        public IncrementalSearchEventType EventType { get; }
        public FindReplaceResultSet ResultSet { get; }
    }
    public delegate void DocumentModificationEventHandler(object sender, DocumentModificationEventArgs e);
    public delegate void SelectionEventHandler(object sender, SelectionEventArgs e);
    public delegate void TriggerEventHandler(object sender, TriggerEventArgs e);
    public delegate void IntelliPromptQuickInfoEventHandler(object sender, IntelliPromptQuickInfoEventArgs e);
    public delegate void IncrementalSearchEventHandler(object sender, IncrementalSearchEventArgs e);

    public class SyntaxEditor : TextBox
    {
        readonly ToolTip _tip = new ToolTip();
        bool _undoing;
        int _lastSelection = -1, _lastLength = -1;

        public SyntaxEditor()
        {
            Multiline = true;
            AcceptsTab = true;
            AcceptsReturn = true;
            ScrollBars = ScrollBars.Both;
            WordWrap = false;
            Document = new Document(this);
            Caret = new Caret(this);
            IntelliPrompt = new IntelliPrompt(this);
        }

        public Document Document { get; }
        public Caret Caret { get; }
        public IntelliPrompt IntelliPrompt { get; }
        public PrintSettings PrintSettings { get; } = new PrintSettings();
        public SyntaxLanguage[] LanguageDomain { get; private set; } = { new SyntaxLanguage("PlainText") };
        public int CharsInTab { get; set; } = 4;
        public CharacterCasing AutoCharacterCasing { get; set; }
        public bool BracketHighlightingVisible { get; set; }
        public bool LineNumberMarginVisible { get; set; }
        public bool IndicatorMarginVisible { get; set; }
        public bool IndentationGuidesVisible { get; set; }
        public ActiproSoftware.WinUICore.ViewSplitter.UIViewSplitterType SplitterType { get; set; }

        /// <summary>Reads the language file; the language is named after it (ActiproSoftware.SQL.language gives SQL).</summary>
        public void LoadLanguageDomainFromBinary(Stream stream)
        {
            var name = stream is FileStream f ? Path.GetFileNameWithoutExtension(f.Name) : "Language";
            using (stream) stream.CopyTo(Stream.Null);
            if (name.StartsWith("ActiproSoftware.")) name = name.Substring("ActiproSoftware.".Length);
            LanguageDomain = new[] { new SyntaxLanguage(name) };
        }

        public void LoadFile(string path) => Text = File.ReadAllText(path);
        /// <summary>
        /// The style argument is ignored in this stub, and the text is written with whatever line
        /// breaks it already holds. Actipro's SaveFile instead writes the line ends in the chosen
        /// CrLf or Lf style, and leaves them as they are only for Unchanged.
        /// </summary>
        public void SaveFile(string path, LineEndStyle style) => File.WriteAllText(path, Text);
        public void SaveFileAsHtml(string path, LineEndStyle style) =>
            File.WriteAllText(path, "<html><body><pre>" + System.Net.WebUtility.HtmlEncode(Text) + "</pre></body></html>");
        public void SaveFileAsRtf(string path, LineEndStyle style)
        {
            var rtf = new StringBuilder(@"{\rtf1\ansi{\fonttbl{\f0 Courier New;}}\f0 ");
            foreach (var c in Text)
                rtf.Append(c == '\\' || c == '{' || c == '}' ? "\\" + c : c == '\n' ? "\\par " : c == '\r' ? "" : c > 127 ? "\\u" + (int)c + "?" : c.ToString());
            File.WriteAllText(path, rtf.Append('}').ToString());
        }

        public void Print(bool showDialog)
        {
            var doc = PrintDocumentForText();
            if (showDialog) using (var dlg = new PrintDialog { Document = doc }) if (dlg.ShowDialog() != DialogResult.OK) return;
            doc.Print();
        }
        public void PrintPreview() { using (var dlg = new PrintPreviewDialog { Document = PrintDocumentForText() }) dlg.ShowDialog(); }

        System.Drawing.Printing.PrintDocument PrintDocumentForText()
        {
            var doc = PrintSettings.PrintDocument;
            int line = 0;
            doc.BeginPrint += (s, e) => line = 0;
            doc.PrintPage += (s, e) =>
            {
                float y = e.MarginBounds.Top, h = Font.GetHeight(e.Graphics);
                var lines = Lines;
                while (line < lines.Length && y + h <= e.MarginBounds.Bottom) { e.Graphics.DrawString(lines[line++], Font, Brushes.Black, e.MarginBounds.Left, y); y += h; }
                e.HasMorePages = line < lines.Length;
            };
            return doc;
        }

        public new event DocumentModificationEventHandler TextChanged;
        public event SelectionEventHandler SelectionChanged;
        public event TriggerEventHandler Trigger;
        public event IntelliPromptQuickInfoEventHandler IntelliPromptQuickInfoRequested;
        public event CancelEventHandler IntelliPromptMemberListClosing;
        public event IncrementalSearchEventHandler IncrementalSearch;

        internal void OnIncrementalSearch(IncrementalSearchEventArgs e) => IncrementalSearch?.Invoke(this, e);
        internal void OnMemberListClosing(CancelEventArgs e) => IntelliPromptMemberListClosing?.Invoke(this, e);

        internal void SetTextKeepingUndo(string text)
        {
            _undoing = true;
            Text = text;
            _undoing = false;
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            var undo = Document.UndoRedo;
            if (!_undoing && Text != undo.Last) { undo.UndoStack.Texts.Add(undo.Last); undo.RedoStack.Texts.Clear(); }
            undo.Last = Text;
            TextChanged?.Invoke(this, new DocumentModificationEventArgs());
            CheckSelection();
        }

        void CheckSelection()
        {
            if (SelectionStart == _lastSelection && SelectionLength == _lastLength) return;
            _lastSelection = SelectionStart;
            _lastLength = SelectionLength;
            SelectionChanged?.Invoke(this, new SelectionEventArgs());
        }

        protected override void OnKeyUp(KeyEventArgs e) { base.OnKeyUp(e); CheckSelection(); }
        protected override void OnMouseUp(MouseEventArgs mevent) { base.OnMouseUp(mevent); CheckSelection(); }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            var search = Document.FindReplace.IncrementalSearch;
            if (search.Active)
            {
                e.Handled = true;
                if (e.KeyChar == (char)Keys.Escape || e.KeyChar == (char)Keys.Return) { search.Active = false; return; }
                search.FindText = e.KeyChar == '\b' ? (search.FindText.Length > 0 ? search.FindText.Substring(0, search.FindText.Length - 1) : "") : search.FindText + e.KeyChar;
                search.PerformSearch();
                return;
            }
            base.OnKeyPress(e);
            if (e.Handled) return;
            if (AutoCharacterCasing == CharacterCasing.Upper) e.KeyChar = char.ToUpper(e.KeyChar);
            else if (AutoCharacterCasing == CharacterCasing.Lower) e.KeyChar = char.ToLower(e.KeyChar);
            if (e.KeyChar == '.') BeginInvoke((Action)(() => Trigger?.Invoke(this, new TriggerEventArgs(new KeyedHierarchyObjectBase("MemberListTrigger")))));
        }

        /// <summary>Asks for a tip on the word under the mouse and shows the text the handler gives.</summary>
        protected override void OnMouseHover(EventArgs e)
        {
            base.OnMouseHover(e);
            var at = PointToClient(Cursor.Position);
            int offset = GetCharIndexFromPosition(at);
            int min = offset, max = offset, n = TextLength;
            while (min > 0 && IsWordChar(Text[min - 1])) min--;
            while (max < n && IsWordChar(Text[max])) max++;
            if (max == min) return;
            var args = new IntelliPromptQuickInfoEventArgs(new TextRange(min, max));
            IntelliPromptQuickInfoRequested?.Invoke(this, args);
            if (!string.IsNullOrEmpty(args.ToolTipText)) IntelliPrompt.InfoTip.Show(args.ToolTipText, at);
            ResetMouseEventArgs();
        }

        internal void SelectWordBeforeCaret()
        {
            int end = SelectionStart, start = end;
            while (start > 0 && IsWordChar(Text[start - 1])) start--;
            Select(start, end - start);
        }

        internal static bool IsWordChar(char c) => char.IsLetterOrDigit(c) || c == '_';

        /// <summary>The line (from 0) and column of an offset, counted on the text's own line breaks.</summary>
        internal static Position PositionOf(TextBox box, int offset)
        {
            string text = box.Text;
            offset = Math.Min(offset, text.Length);
            int line = 0;
            for (int i = 0; i < offset; i++) if (text[i] == '\n') line++;
            return new Position(line, offset - LineStart(box, line));
        }

        /// <summary>The offset where a line (from 0) begins; the text's end past its last line.</summary>
        internal static int LineStart(TextBox box, int line)
        {
            string text = box.Text;
            int at = 0;
            for (int i = 0; i < line; i++)
            {
                int end = text.IndexOf('\n', at);
                if (end < 0) return text.Length;
                at = end + 1;
            }
            return at;
        }
    }
}
