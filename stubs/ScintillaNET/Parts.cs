// Stand-in for the ScintillaNET 2.x editor (see Scintilla.cs), written from the callers on a plain
// Windows Forms RichTextBox: the parts of the editor the callers reach through its properties
// (Selection, Commands, Whitespace, LineWrapping, EndOfLine, Indentation, ConfigurationManager,
// Margins, Markers, Lines/Line, UndoRedo, Clipboard, FindReplace, GoTo, Printing).
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace ScintillaNET
{
    public class Selection
    {
        private readonly Scintilla s;
        internal Selection(Scintilla s) { this.s = s; }

        /// <summary>The selected text; setting it replaces the selection and selects the new text.</summary>
        public string Text
        {
            get { return s.ToDoc(s.Box.SelectedText); }
            set { s.ReplaceSelection(Scintilla.ToBox(value ?? "")); }
        }

        public void SelectAll() { s.Box.SelectAll(); }
    }

    public class Commands
    {
        private readonly Scintilla s;
        internal Commands(Scintilla s) { this.s = s; }

        public void Execute(BindableCommand command)
        {
            string sel = s.Box.SelectedText;
            if (sel.Length == 0) return;
            switch (command)
            {
                case BindableCommand.UpperCase: s.ReplaceSelection(sel.ToUpper()); break;
                case BindableCommand.LowerCase: s.ReplaceSelection(sel.ToLower()); break;
            }
        }
    }

    public class Whitespace
    {
        private readonly Scintilla s;
        private WhitespaceMode mode;
        internal Whitespace(Scintilla s) { this.s = s; }
        public WhitespaceMode Mode { get { return mode; } set { mode = value; s.Box.Invalidate(); } }
    }

    public class LineWrapping
    {
        private readonly Scintilla s;
        private LineWrappingMode mode;
        internal LineWrapping(Scintilla s) { this.s = s; }
        public LineWrappingMode Mode
        {
            get { return mode; }
            set { mode = value; s.Box.WordWrap = value != LineWrappingMode.None; s.GutterPanel.Invalidate(); }
        }
    }

    public class EndOfLine
    {
        private readonly Scintilla s;
        private bool visible;
        internal EndOfLine(Scintilla s) { this.s = s; }
        public bool IsVisible { get { return visible; } set { visible = value; s.Box.Invalidate(); } }
    }

    public class Indentation
    {
        internal Indentation(Scintilla s) { }
        public SmartIndent SmartIndentType { get; set; }
    }

    /// <summary>Language of the document; Configure colours the text for it (xml, html, cs, ini).</summary>
    public class LexerConfiguration
    {
        private readonly Scintilla s;
        internal LexerConfiguration(Scintilla s) { this.s = s; }
        public string Language { get; set; }
        public void Configure()
        {
            s.Lexer = (Language ?? "").ToLowerInvariant();
            Highlighter.Apply(s);
        }
    }

    public class MarginCollection
    {
        private readonly MarginInfo margin0;
        internal MarginCollection(Scintilla s) { margin0 = new MarginInfo(s, 35); }
        /// <summary>The line-number margin; width 0 hides it.</summary>
        public MarginInfo Margin0 { get { return margin0; } }
    }

    public class MarginInfo
    {
        private readonly Scintilla s;
        private int width;
        internal MarginInfo(Scintilla s, int width) { this.s = s; this.width = width; }
        public int Width
        {
            get { return width; }
            set { width = Math.Max(0, value); s.UpdateGutterWidth(); }
        }
    }

    public class MarkerCollection
    {
        private readonly Scintilla s;
        internal MarkerCollection(Scintilla s) { this.s = s; }

        /// <summary>Bit n is set when marker n is on the line.</summary>
        public uint GetMarkerMask(Line line)
        {
            uint m;
            return s.MarkerMasks.TryGetValue(line.Number, out m) ? m : 0u;
        }

        /// <summary>
        /// With marker -1 the shift count is masked to 31, so only bit 31 is cleared. Scintilla's
        /// own DeleteAll(-1) removes every marker from every line.
        /// </summary>
        public void DeleteAll(int marker)
        {
            uint bit = 1u << marker;
            foreach (int line in new System.Collections.Generic.List<int>(s.MarkerMasks.Keys))
            {
                uint m = s.MarkerMasks[line] & ~bit;
                if (m == 0) s.MarkerMasks.Remove(line); else s.MarkerMasks[line] = m;
            }
            s.GutterPanel.Invalidate();
        }
    }

    public class LineCollection
    {
        private readonly Scintilla s;
        internal LineCollection(Scintilla s) { this.s = s; }
        /// <summary>The line holding the caret.</summary>
        public Line Current { get { return new Line(s, s.LineOf(s.Box.SelectionStart)); } }
    }

    public class Line
    {
        private readonly Scintilla s;
        internal Line(Scintilla s, int number) { this.s = s; Number = number; }
        internal int Number { get; private set; }

        public void AddMarker(int marker)
        {
            uint m;
            s.MarkerMasks.TryGetValue(Number, out m);
            s.MarkerMasks[Number] = m | (1u << marker);
            s.GutterPanel.Invalidate();
        }

        public void DeleteMarker(int marker)
        {
            uint m;
            if (!s.MarkerMasks.TryGetValue(Number, out m)) return;
            m &= ~(1u << marker);
            if (m == 0) s.MarkerMasks.Remove(Number); else s.MarkerMasks[Number] = m;
            s.GutterPanel.Invalidate();
        }

        /// <summary>The next line below this one holding a marker in mask, or null.</summary>
        public Line FindNextMarker(uint mask)
        {
            for (int l = Number + 1; l < s.LineStarts.Count; l++)
                if (Has(l, mask)) return new Line(s, l);
            return null;
        }

        /// <summary>The nearest line above this one holding a marker in mask, or null.</summary>
        public Line FindPreviousMarker(uint mask)
        {
            for (int l = Math.Min(Number - 1, s.LineStarts.Count - 1); l >= 0; l--)
                if (Has(l, mask)) return new Line(s, l);
            return null;
        }

        private bool Has(int line, uint mask)
        {
            uint m;
            return s.MarkerMasks.TryGetValue(line, out m) && (m & mask) != 0;
        }

        /// <summary>Moves the caret to the start of the line and scrolls it into view.</summary>
        public void Goto()
        {
            int p = s.LineStarts[Math.Min(Number, s.LineStarts.Count - 1)];
            s.Box.Select(p, 0);
            s.Box.ScrollToCaret();
            s.Box.Focus();
        }
    }

    public class UndoRedo
    {
        private readonly Scintilla s;
        internal UndoRedo(Scintilla s) { this.s = s; }
        public void Undo() { s.Undo(); }
        public void Redo() { s.Redo(); }
    }

    public class ClipboardCommands
    {
        private readonly Scintilla s;
        internal ClipboardCommands(Scintilla s) { this.s = s; }

        public void Copy()
        {
            string t = s.Box.SelectedText;
            if (t.Length > 0) System.Windows.Forms.Clipboard.SetText(s.ToDoc(t));
        }

        public void Cut()
        {
            string t = s.Box.SelectedText;
            if (t.Length == 0) return;
            System.Windows.Forms.Clipboard.SetText(s.ToDoc(t));
            s.ReplaceSelection("");
        }

        public void Paste()
        {
            if (!System.Windows.Forms.Clipboard.ContainsText()) return;
            string t = Scintilla.ToBox(System.Windows.Forms.Clipboard.GetText());
            if (s.SingleLine) t = t.Replace("\n", " ");
            s.ReplaceSelection(t);
            s.Box.Select(s.Box.SelectionStart + s.Box.SelectionLength, 0);
        }
    }

    public class FindReplace
    {
        private readonly Scintilla s;
        private FindReplaceDialog dialog;
        internal FindReplace(Scintilla s) { this.s = s; }

        public void ShowFind() { Show(false); }
        public void ShowReplace() { Show(true); }

        private void Show(bool replace)
        {
            if (dialog == null || dialog.IsDisposed) dialog = new FindReplaceDialog(s);
            dialog.SetMode(replace);
            string sel = s.Box.SelectedText;
            if (sel.Length > 0 && sel.IndexOf('\n') < 0) dialog.FindText = sel;
            if (!dialog.Visible) dialog.Show(s.FindForm());
            dialog.Activate();
        }

        /// <summary>Selects the next (or previous) match, wrapping round the text; false when none.</summary>
        internal bool FindNext(string what, bool matchCase, bool backwards)
        {
            if (string.IsNullOrEmpty(what)) return false;
            what = Scintilla.ToBox(what);
            string text = s.BoxText;
            StringComparison cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            int i;
            if (!backwards)
            {
                int from = s.Box.SelectionStart + s.Box.SelectionLength;
                i = from <= text.Length ? text.IndexOf(what, from, cmp) : -1;
                if (i < 0) i = text.IndexOf(what, 0, cmp);
            }
            else
            {
                int from = s.Box.SelectionStart - 1;
                i = from >= 0 ? text.LastIndexOf(what, from, cmp) : -1;
                if (i >= 0 && i + what.Length > s.Box.SelectionStart) i = from - 1 >= 0 ? text.LastIndexOf(what, from - 1, cmp) : -1;
                if (i < 0) i = text.LastIndexOf(what, cmp);
            }
            if (i < 0) return false;
            s.Box.Select(i, what.Length);
            s.Box.ScrollToCaret();
            return true;
        }

        /// <summary>Replaces the current match (if selected) and selects the next one.</summary>
        internal bool ReplaceNext(string what, string with, bool matchCase)
        {
            string boxWhat = Scintilla.ToBox(what ?? "");
            if (boxWhat.Length == 0) return false;
            StringComparison cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            if (string.Equals(s.Box.SelectedText, boxWhat, cmp))
            {
                s.ReplaceSelection(Scintilla.ToBox(with ?? ""));
                s.Box.Select(s.Box.SelectionStart + s.Box.SelectionLength, 0);
            }
            return FindNext(what, matchCase, false);
        }

        /// <summary>Replaces every match as one undo step; returns how many.</summary>
        internal int ReplaceAll(string what, string with, bool matchCase)
        {
            string boxWhat = Scintilla.ToBox(what ?? "");
            if (boxWhat.Length == 0) return 0;
            string boxWith = Scintilla.ToBox(with ?? "");
            StringComparison cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            string text = s.BoxText;
            var sb = new System.Text.StringBuilder();
            int count = 0, pos = 0, i;
            while ((i = text.IndexOf(boxWhat, pos, cmp)) >= 0)
            {
                sb.Append(text, pos, i - pos).Append(boxWith);
                pos = i + boxWhat.Length;
                count++;
            }
            if (count == 0) return 0;
            sb.Append(text, pos, text.Length - pos);
            s.ReplaceAllText(sb.ToString(), Math.Min(s.Box.SelectionStart, sb.Length));
            Highlighter.Apply(s);
            return count;
        }
    }

    public class GoTo
    {
        private readonly Scintilla s;
        internal GoTo(Scintilla s) { this.s = s; }

        /// <summary>Asks for a line number and moves the caret to that line.</summary>
        public void ShowGoToDialog()
        {
            using (var d = new GoToDialog(s.LineOf(s.Box.SelectionStart) + 1, s.LineStarts.Count))
            {
                if (d.ShowDialog(s.FindForm()) == DialogResult.OK)
                    new Line(s, d.LineNumber - 1).Goto();
            }
        }
    }

    public class Printing
    {
        private readonly Scintilla s;
        private string[] printLines;
        private int nextLine;
        internal Printing(Scintilla s) { this.s = s; }

        internal PrintDocument CreateDocument()
        {
            var doc = new PrintDocument();
            Form f = s.FindForm();
            doc.DocumentName = f != null ? f.Text : "Document";
            doc.BeginPrint += (o, e) => { printLines = s.BoxText.Split('\n'); nextLine = 0; };
            doc.PrintPage += PrintPage;
            return doc;
        }

        // Lines longer than the page are wrapped; each page is filled from the top margin down.
        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            Graphics g = e.Graphics;
            Rectangle area = e.MarginBounds;
            // Pages are drawn as plain black text in a 10-point face of the editor font, with tabs
            // widened to four spaces. Scintilla's own printing renders the styled text with its
            // on-screen fonts and colours.
            using (Font font = new Font(s.Box.Font.FontFamily, 10f))
            using (var sf = new StringFormat(StringFormatFlags.LineLimit))
            {
                float y = area.Top;
                while (nextLine < printLines.Length)
                {
                    string line = printLines[nextLine].Replace("\t", "    ");
                    if (line.Length == 0) line = " ";
                    SizeF size = g.MeasureString(line, font, area.Width, sf);
                    float h = Math.Max(size.Height, font.GetHeight(g));
                    if (y + h > area.Bottom && y > area.Top) break;
                    g.DrawString(line, font, Brushes.Black, new RectangleF(area.Left, y, area.Width, h), sf);
                    y += h;
                    nextLine++;
                }
            }
            e.HasMorePages = nextLine < printLines.Length;
        }

        /// <summary>Shows the print dialog and prints the text.</summary>
        public void Print()
        {
            using (PrintDocument doc = CreateDocument())
            using (var d = new PrintDialog { Document = doc, UseEXDialog = true })
            {
                if (d.ShowDialog(s.FindForm()) != DialogResult.OK) return;
                try { doc.Print(); }
                catch (InvalidPrinterException ex) { MessageBox.Show(s.FindForm(), ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error); }
            }
        }

        /// <summary>Shows the text as it will print.</summary>
        public void PrintPreview()
        {
            using (PrintDocument doc = CreateDocument())
            {
                if (PrinterSettings.InstalledPrinters.Count > 0)
                {
                    using (var d = new PrintPreviewDialog { Document = doc, Width = 800, Height = 600 })
                        d.ShowDialog(s.FindForm());
                    return;
                }
                // With no printer installed the framework's preview cannot start a print job, so the
                // same pages are drawn on A4-sized images (100 pixels an inch) and shown one below another.
                using (var preview = new Form { Text = "Print preview", Width = 900, Height = 700, StartPosition = FormStartPosition.CenterParent })
                {
                    var panel = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false, BackColor = Color.Gray };
                    preview.Controls.Add(panel);
                    var page = new Rectangle(0, 0, 827, 1169);
                    var margins = new Rectangle(100, 100, 627, 969);
                    printLines = s.BoxText.Split('\n');
                    nextLine = 0;
                    bool more = true;
                    while (more)
                    {
                        var bmp = new Bitmap(page.Width, page.Height);
                        using (Graphics g = Graphics.FromImage(bmp))
                        {
                            g.Clear(Color.White);
                            var e = new PrintPageEventArgs(g, margins, page, null);
                            PrintPage(doc, e);
                            more = e.HasMorePages;
                        }
                        panel.Controls.Add(new PictureBox { Image = bmp, Size = bmp.Size, Margin = new Padding(20) });
                    }
                    preview.FormClosed += (o, e) => { foreach (Control c in panel.Controls) ((PictureBox)c).Image.Dispose(); };
                    preview.ShowDialog(s.FindForm());
                }
            }
        }
    }
}
