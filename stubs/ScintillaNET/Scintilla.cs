// Stand-in for the ScintillaNET 2.x editor control (and its SCide sample editor), written from the
// callers in LORVATROUI and ValvoLia on a plain Windows Forms RichTextBox: the original wraps a
// native library that does not load on Linux and is not served by NuGet. Only the members the callers
// use are here; they do the work on the text box.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace ScintillaNET
{
    /// <summary>
    /// Builds the editor from a RichTextBox that holds the text with '\n' breaks and a Gutter panel
    /// docked at its left, with the helper objects reached through its properties. BoxTextChanged
    /// takes in a text change: it pushes an undo snapshot (or merges a run of typing), clears redo,
    /// shifts bookmark masks, rebuilds LineStarts and restarts the half-second re-colouring timer.
    /// ReplaceAllText, ReplaceSelection and Restore call it at once, so BoxText matches the box
    /// before they move the selection. The painting flag, set through WithoutRecording, makes it
    /// ignore changes, and restoring keeps Undo and Redo from recording their own rewrites.
    /// </summary>
    public enum WhitespaceMode { Invisible = 0, VisibleAlways = 1 }
    public enum LineWrappingMode { None = 0, Word = 1 }
    public enum SmartIndent { None = 0, CPP = 1 }
    public enum BindableCommand { UpperCase, LowerCase }

    /// <summary>The editor: a RichTextBox with a margin for line numbers and bookmarks at its left.</summary>
    public class Scintilla : UserControl
    {
        internal readonly EditorBox Box;
        internal readonly Gutter GutterPanel;
        internal const int MarkerMarginWidth = 16;

        // The text box keeps "\n" line breaks; the document's own break (from the text last set, CRLF
        // when none was seen) is put back when the text is read.
        internal string Eol = "\r\n";
        internal string BoxText = "";
        internal List<int> LineStarts = new List<int> { 0 };
        internal readonly Dictionary<int, uint> MarkerMasks = new Dictionary<int, uint>();
        internal bool SingleLine;
        internal string Lexer = "";
        internal bool Coloured;
        internal string LexedText, LexedLanguage;

        private bool modified;
        private int zoom;
        private readonly Font baseFont;

        // Undo/redo keep whole-text snapshots; a run of typed characters makes one step.
        private struct Snapshot { public string Text; public int Caret; }
        private readonly List<Snapshot> undoStack = new List<Snapshot>();
        private readonly List<Snapshot> redoStack = new List<Snapshot>();
        /// <summary>
        /// Past 200 steps the oldest snapshot is dropped from the front. Scintilla's own undo
        /// history has no such cap.
        /// </summary>
        private const int UndoLimit = 200;
        private const int RelexMaxLength = 60000;
        private bool restoring, painting, typedKey, lastWasTyping;
        private DateTime lastTypingTime;
        private int caretBeforeChange;
        private readonly Timer relexTimer;

        private readonly Selection selection;
        private readonly Commands commands;
        private readonly Whitespace whitespace;
        private readonly LineWrapping lineWrapping;
        private readonly EndOfLine endOfLine;
        private readonly Indentation indentation;
        private readonly LexerConfiguration configurationManager;
        private readonly MarginCollection margins;
        private readonly MarkerCollection markers;
        private readonly LineCollection lines;
        private readonly UndoRedo undoRedo;
        private readonly ClipboardCommands clipboard;
        private readonly FindReplace findReplace;
        private readonly GoTo goTo;
        private readonly Printing printing;

        public Scintilla()
        {
            baseFont = new Font(FontFamily.GenericMonospace, 10f);
            Box = new EditorBox(this);
            Box.Dock = DockStyle.Fill;
            Box.BorderStyle = System.Windows.Forms.BorderStyle.None;
            Box.AcceptsTab = true;
            Box.WordWrap = false;
            Box.HideSelection = false;
            Box.DetectUrls = false;
            Box.ScrollBars = RichTextBoxScrollBars.Both;
            Box.Font = baseFont;
            GutterPanel = new Gutter(this);
            GutterPanel.Dock = DockStyle.Left;
            Controls.Add(Box);
            Controls.Add(GutterPanel);

            selection = new Selection(this);
            commands = new Commands(this);
            whitespace = new Whitespace(this);
            lineWrapping = new LineWrapping(this);
            endOfLine = new EndOfLine(this);
            indentation = new Indentation(this);
            configurationManager = new LexerConfiguration(this);
            margins = new MarginCollection(this);
            markers = new MarkerCollection(this);
            lines = new LineCollection(this);
            undoRedo = new UndoRedo(this);
            clipboard = new ClipboardCommands(this);
            findReplace = new FindReplace(this);
            goTo = new GoTo(this);
            printing = new Printing(this);
            UpdateGutterWidth();

            relexTimer = new Timer();
            relexTimer.Interval = 500;
            relexTimer.Tick += (s, e) => { relexTimer.Stop(); Highlighter.Refresh(this); };

            Box.TextChanged += BoxTextChanged;
            Box.SelectionChanged += (s, e) =>
            {
                if (!painting && Box.TextLength == BoxText.Length) caretBeforeChange = Box.SelectionStart;
                GutterPanel.Invalidate();
            };
            Box.VScroll += (s, e) => GutterPanel.Invalidate();
            Box.Resize += (s, e) => GutterPanel.Invalidate();
            Box.KeyPress += (s, e) => { if (!char.IsControl(e.KeyChar)) typedKey = true; };
        }

        // ---- members the callers use ----

        public override string Text
        {
            get { return ToDoc(BoxText); }
            set
            {
                string v = value ?? "";
                // The first break kind found becomes the single break used for the whole text,
                // checked in the order CRLF, then LF, then CR. With no break at all the previous
                // kind stays. Mixed breaks therefore read back uniform, whereas Scintilla keeps
                // each break exactly as it was given.
                if (v.Contains("\r\n")) Eol = "\r\n";
                else if (v.Contains("\n")) Eol = "\n";
                else if (v.Contains("\r")) Eol = "\r";
                ReplaceAllText(ToBox(v), 0);
            }
        }

        public bool Modified { get { return modified; } set { modified = value; } }

        /// <summary>Caret position in the document text; setting it moves the caret there.</summary>
        public int CurrentPos
        {
            get { return BoxToDoc(Box.SelectionStart); }
            set
            {
                int p = Math.Max(0, Math.Min(DocToBox(value), BoxText.Length));
                Box.Select(p, 0);
                Box.ScrollToCaret();
            }
        }

        public new bool Focused { get { return ContainsFocus; } }

        public override ContextMenuStrip ContextMenuStrip
        {
            get { return base.ContextMenuStrip; }
            set { base.ContextMenuStrip = value; Box.ContextMenuStrip = value; }
        }

        /// <summary>Points added to the editor font size (negative makes it smaller).</summary>
        public int Zoom
        {
            get { return zoom; }
            set
            {
                zoom = value;
                float size = Math.Max(2f, baseFont.SizeInPoints + zoom);
                Box.Font = new Font(baseFont.FontFamily, size);
                Highlighter.Apply(this);
                GutterPanel.Invalidate();
            }
        }

        public Selection Selection { get { return selection; } }
        public Commands Commands { get { return commands; } }
        public Whitespace Whitespace { get { return whitespace; } }
        public LineWrapping LineWrapping { get { return lineWrapping; } }
        public EndOfLine EndOfLine { get { return endOfLine; } }
        public Indentation Indentation { get { return indentation; } }
        public LexerConfiguration ConfigurationManager { get { return configurationManager; } }
        public MarginCollection Margins { get { return margins; } }
        public MarkerCollection Markers { get { return markers; } }
        public LineCollection Lines { get { return lines; } }
        public UndoRedo UndoRedo { get { return undoRedo; } }
        public ClipboardCommands Clipboard { get { return clipboard; } }
        public FindReplace FindReplace { get { return findReplace; } }
        public GoTo GoTo { get { return goTo; } }
        public Printing Printing { get { return printing; } }

        protected override void Dispose(bool disposing)
        {
            if (disposing) relexTimer.Dispose();
            base.Dispose(disposing);
        }

        // ---- internals ----

        internal string ToDoc(string boxText)
        {
            return Eol == "\n" ? boxText : boxText.Replace("\n", Eol);
        }

        internal static string ToBox(string text)
        {
            return text.Replace("\r\n", "\n").Replace("\r", "\n");
        }

        internal int DocToBox(int docPos)
        {
            if (Eol.Length == 1) return docPos;
            string doc = ToDoc(BoxText);
            if (docPos > doc.Length) docPos = doc.Length;
            int breaks = 0, i = 0;
            while ((i = doc.IndexOf(Eol, i, StringComparison.Ordinal)) >= 0 && i < docPos) { breaks++; i += Eol.Length; }
            return docPos - breaks * (Eol.Length - 1);
        }

        internal int BoxToDoc(int boxPos)
        {
            return boxPos + LineOf(boxPos) * (Eol.Length - 1);
        }

        /// <summary>Number of the line (0-based) holding a text-box position.</summary>
        internal int LineOf(int boxPos)
        {
            int i = LineStarts.BinarySearch(boxPos);
            return i >= 0 ? i : ~i - 1;
        }

        internal void UpdateGutterWidth()
        {
            GutterPanel.Width = margins.Margin0.Width + MarkerMarginWidth;
            GutterPanel.Invalidate();
        }

        /// <summary>Replaces the whole text as one undoable step and puts the caret at caret.</summary>
        internal void ReplaceAllText(string newBoxText, int caret)
        {
            Box.Text = newBoxText; // drops the colours
            Coloured = false;
            LexedText = null;
            if (Box.Text != BoxText) BoxTextChanged(Box, EventArgs.Empty);
            Box.Select(Math.Min(caret, Box.TextLength), 0);
        }

        /// <summary>Replaces the selection and leaves the new text selected.</summary>
        internal void ReplaceSelection(string newBoxText)
        {
            int start = Box.SelectionStart;
            Box.SelectedText = newBoxText;
            if (Box.Text != BoxText) BoxTextChanged(Box, EventArgs.Empty);
            Box.Select(start, newBoxText.Length);
        }

        internal void WithoutRecording(Action a)
        {
            bool was = painting;
            painting = true;
            try { a(); } finally { painting = was; }
        }

        private void BoxTextChanged(object sender, EventArgs e)
        {
            if (painting) return;
            string now = Box.Text;
            if (now == BoxText) return; // colouring only
            string before = BoxText;
            if (!restoring)
            {
                bool typing = typedKey && now.Length == before.Length + 1;
                bool merge = typing && lastWasTyping && undoStack.Count > 0
                             && (DateTime.Now - lastTypingTime).TotalSeconds < 2;
                if (!merge)
                {
                    undoStack.Add(new Snapshot { Text = before, Caret = caretBeforeChange });
                    if (undoStack.Count > UndoLimit) undoStack.RemoveAt(0);
                }
                redoStack.Clear();
                lastWasTyping = typing;
                lastTypingTime = DateTime.Now;
            }
            typedKey = false;
            BoxText = now;
            ShiftMarkers(before, now);
            RebuildLineStarts();
            modified = true;
            caretBeforeChange = Box.SelectionStart;
            // Re-colouring after edits rewrites the whole box, so it is left out for long texts.
            if (Lexer.Length > 0 && now.Length <= RelexMaxLength) { relexTimer.Stop(); relexTimer.Start(); }
            GutterPanel.Invalidate();
            OnTextChanged(EventArgs.Empty);
        }

        private void RebuildLineStarts()
        {
            LineStarts = new List<int> { 0 };
            for (int i = 0; i < BoxText.Length; i++)
                if (BoxText[i] == '\n') LineStarts.Add(i + 1);
        }

        // Bookmarks follow their lines when lines are added or removed above them.
        private void ShiftMarkers(string before, string now)
        {
            if (MarkerMasks.Count == 0) return;
            int p = 0, max = Math.Min(before.Length, now.Length);
            while (p < max && before[p] == now[p]) p++;
            int changedLine = LineOf(p);
            int delta = CountBreaks(now) - (LineStarts.Count - 1);
            if (delta == 0) return;
            var moved = new Dictionary<int, uint>();
            foreach (var kv in MarkerMasks)
            {
                int line = kv.Key;
                if (line > changedLine || (line == changedLine && p == LineStarts[changedLine] && delta > 0))
                {
                    line += delta;
                    if (line <= changedLine) line = changedLine;
                }
                uint m;
                moved.TryGetValue(line, out m);
                moved[line] = m | kv.Value;
            }
            MarkerMasks.Clear();
            foreach (var kv in moved) MarkerMasks[kv.Key] = kv.Value;
        }

        private static int CountBreaks(string s)
        {
            int n = 0;
            foreach (char c in s) if (c == '\n') n++;
            return n;
        }


        internal void Undo() { Restore(undoStack, redoStack); }
        internal void Redo() { Restore(redoStack, undoStack); }

        private void Restore(List<Snapshot> from, List<Snapshot> to)
        {
            if (from.Count == 0) return;
            Snapshot s = from[from.Count - 1];
            from.RemoveAt(from.Count - 1);
            to.Add(new Snapshot { Text = BoxText, Caret = Box.SelectionStart });
            restoring = true;
            try
            {
                Box.Text = s.Text;
                Coloured = false;
                if (Box.Text != BoxText) BoxTextChanged(Box, EventArgs.Empty);
            }
            finally { restoring = false; }
            lastWasTyping = false;
            Box.Select(Math.Min(s.Caret, Box.TextLength), 0);
            Box.ScrollToCaret();
            Highlighter.Apply(this);
        }

        /// <summary>Enter and '}' keys: smart indent and single-line documents.</summary>
        internal bool HandleKey(Keys keyData)
        {
            if (keyData == Keys.Enter)
            {
                if (SingleLine) return true;
                if (indentation.SmartIndentType == SmartIndent.CPP)
                {
                    int caret = Box.SelectionStart;
                    int line = LineOf(caret);
                    string before = BoxText.Substring(LineStarts[line], caret - LineStarts[line]);
                    int n = 0;
                    while (n < before.Length && (before[n] == ' ' || before[n] == '\t')) n++;
                    string indent = before.Substring(0, n);
                    string t = before.TrimEnd();
                    if (t.EndsWith("{") || t.EndsWith("[")) indent += "\t";
                    Box.SelectedText = "\n" + indent;
                    return true;
                }
            }
            return false;
        }

        internal bool HandleChar(char c)
        {
            if ((c == '}' || c == ']') && indentation.SmartIndentType == SmartIndent.CPP && Box.SelectionLength == 0)
            {
                int caret = Box.SelectionStart;
                int ls = LineStarts[LineOf(caret)];
                string before = BoxText.Substring(ls, caret - ls);
                if (before.Length > 0 && before.Trim().Length == 0)
                {
                    int cut = before.EndsWith("\t") ? 1 : Math.Min(4, before.Length);
                    Box.Select(caret - cut, cut);
                    Box.SelectedText = c.ToString();
                    return true;
                }
            }
            return false;
        }
    }

    /// <summary>The RichTextBox inside the editor; it routes the editing keys to the editor.</summary>
    internal class EditorBox : RichTextBox
    {
        private readonly Scintilla owner;
        internal EditorBox(Scintilla owner) { this.owner = owner; }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            switch (keyData)
            {
                case Keys.Control | Keys.Z: owner.Undo(); return true;
                case Keys.Control | Keys.Y: owner.Redo(); return true;
                case Keys.Control | Keys.X: owner.Clipboard.Cut(); return true;
                case Keys.Control | Keys.C: owner.Clipboard.Copy(); return true;
                case Keys.Control | Keys.V: owner.Clipboard.Paste(); return true;
                case Keys.Control | Keys.A: owner.Selection.SelectAll(); return true;
            }
            if (owner.HandleKey(keyData)) return true;
            return base.ProcessCmdKey(ref msg, keyData);
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (!e.Handled && owner.HandleChar(e.KeyChar)) e.Handled = true;
        }

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            if (m.Msg != 0x000F) return; // WM_PAINT: the margin follows every scroll of the text
            owner.GutterPanel.Invalidate();
            if (owner.Whitespace.Mode != WhitespaceMode.Invisible || owner.EndOfLine.IsVisible)
            {
                using (Graphics g = CreateGraphics()) Decorations.Draw(owner, g);
            }
        }
    }

    /// <summary>Left margin: line numbers (margin 0) and bookmark markers (marker 0).</summary>
    internal class Gutter : Control
    {
        private readonly Scintilla owner;
        internal Gutter(Scintilla owner)
        {
            this.owner = owner;
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            SetStyle(ControlStyles.Selectable, false);
            TabStop = false;
            BackColor = Color.FromArgb(240, 240, 240);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            g.Clear(BackColor);
            RichTextBox box = owner.Box;
            if (!box.IsHandleCreated) return;
            int numberWidth = owner.Margins.Margin0.Width;
            int first = owner.LineOf(box.GetCharIndexFromPosition(new Point(0, 0)));
            int offsetY = box.Top - Top;
            using (Brush numBrush = new SolidBrush(Color.Gray))
            using (Brush markBrush = new SolidBrush(Color.FromArgb(0, 120, 215)))
            using (StringFormat sf = new StringFormat { Alignment = StringAlignment.Far })
            {
                for (int line = Math.Max(0, first - 1); line < owner.LineStarts.Count; line++)
                {
                    int y = box.GetPositionFromCharIndex(owner.LineStarts[line]).Y + offsetY;
                    if (owner.LineStarts[line] >= box.TextLength && line > 0)
                    {
                        // Last empty line: place it one line below the previous break.
                        y = box.GetPositionFromCharIndex(owner.LineStarts[line] - 1).Y + box.Font.Height + offsetY;
                    }
                    if (y > Height) break;
                    if (y + box.Font.Height < 0) continue;
                    if (numberWidth > 0)
                        g.DrawString((line + 1).ToString(), box.Font, numBrush,
                            new RectangleF(0, y, numberWidth - 2, box.Font.Height), sf);
                    uint mask;
                    // Only marker 0 is drawn, as a blue ellipse. Markers 1 to 31 stay in the masks
                    // but never show, whereas Scintilla draws the other markers in its symbol
                    // margin too.
                    if (owner.MarkerMasks.TryGetValue(line, out mask) && (mask & 1u) != 0)
                    {
                        int h = Math.Min(box.Font.Height - 2, 12);
                        g.FillEllipse(markBrush, numberWidth + 2, y + (box.Font.Height - h) / 2, 12, h);
                    }
                }
            }
        }
    }

    /// <summary>Visible whitespace (dots and arrows) and end-of-line marks drawn over the text.</summary>
    internal static class Decorations
    {
        internal static void Draw(Scintilla owner, Graphics g)
        {
            RichTextBox box = owner.Box;
            string text = owner.BoxText;
            if (text.Length == 0) return;
            int first = owner.LineStarts[Math.Max(0, owner.LineOf(box.GetCharIndexFromPosition(new Point(0, 0))))];
            int last = box.GetCharIndexFromPosition(new Point(box.ClientSize.Width, box.ClientSize.Height));
            last = Math.Min(text.Length - 1, last + 1);
            bool ws = owner.Whitespace.Mode != WhitespaceMode.Invisible;
            bool eol = owner.EndOfLine.IsVisible;
            string eolName = owner.Eol == "\r\n" ? "CRLF" : owner.Eol == "\r" ? "CR" : "LF";
            int lineHeight = box.Font.Height;
            using (Brush b = new SolidBrush(Color.FromArgb(43, 145, 175)))
            using (Pen p = new Pen(Color.FromArgb(43, 145, 175)))
            using (Font small = new Font(FontFamily.GenericSansSerif, Math.Max(5f, box.Font.SizeInPoints * 0.6f)))
            {
                for (int i = first; i <= last; i++)
                {
                    char c = text[i];
                    if (c != ' ' && c != '\t' && c != '\n') continue;
                    Point pt = box.GetPositionFromCharIndex(i);
                    if (pt.Y > box.ClientSize.Height) break;
                    if (c == ' ' && ws)
                    {
                        Point next = box.GetPositionFromCharIndex(Math.Min(i + 1, text.Length));
                        int w = next.Y == pt.Y && next.X > pt.X ? next.X - pt.X : lineHeight / 2;
                        g.FillRectangle(b, pt.X + w / 2 - 1, pt.Y + lineHeight / 2 - 1, 2, 2);
                    }
                    else if (c == '\t' && ws)
                    {
                        Point next = box.GetPositionFromCharIndex(Math.Min(i + 1, text.Length));
                        int end = next.Y == pt.Y && next.X > pt.X + 4 ? next.X - 2 : pt.X + lineHeight;
                        int y = pt.Y + lineHeight / 2;
                        g.DrawLine(p, pt.X + 2, y, end, y);
                        g.DrawLine(p, end - 3, y - 3, end, y);
                        g.DrawLine(p, end - 3, y + 3, end, y);
                    }
                    else if (c == '\n' && eol)
                    {
                        SizeF sz = g.MeasureString(eolName, small);
                        var r = new RectangleF(pt.X + 2, pt.Y + (lineHeight - sz.Height) / 2, sz.Width, sz.Height);
                        g.FillRectangle(Brushes.Black, r);
                        g.DrawString(eolName, small, Brushes.White, r.X, r.Y);
                    }
                }
            }
        }
    }
}
