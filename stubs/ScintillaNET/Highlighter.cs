// Stand-in for the ScintillaNET 2.x editor (see Scintilla.cs), written from the callers on a plain
// Windows Forms RichTextBox: the colouring done for ConfigurationManager.Language (xml, html, cs
// -- which the callers also use for JSON -- and ini); an empty language leaves the text uncoloured.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Text;

namespace ScintillaNET
{
    /// <summary>
    /// Colours a whole RichTextBox by rewriting its content as RTF, unlike Scintilla, which styles
    /// text with its native lexers only where it changes.
    /// </summary>
    internal static class Highlighter
    {
        // Larger documents stay uncoloured (colouring rewrites the whole text box).
        private const int MaxLength = 200000;
        private const int MaxSingleFixes = 1500;

        private static readonly Color Tag = Color.FromArgb(0, 0, 160);
        private static readonly Color Attribute = Color.FromArgb(200, 0, 0);
        private static readonly Color Value = Color.FromArgb(128, 0, 255);
        private static readonly Color Comment = Color.FromArgb(0, 128, 0);
        private static readonly Color CData = Color.FromArgb(128, 128, 0);
        private static readonly Color Entity = Color.FromArgb(128, 0, 128);
        private static readonly Color Str = Color.FromArgb(163, 21, 21);
        private static readonly Color Number = Color.FromArgb(0, 128, 128);
        private static readonly Color Keyword = Color.FromArgb(0, 0, 255);
        private static readonly Color Section = Color.FromArgb(0, 0, 160);
        private static readonly Color Key = Color.FromArgb(160, 0, 0);

        private static readonly HashSet<string> Keywords = new HashSet<string>(new[] {
            "true", "false", "null", "abstract", "as", "base", "bool", "break", "byte", "case", "catch", "char",
            "class", "const", "continue", "default", "do", "double", "else", "enum", "float", "for", "foreach",
            "if", "in", "int", "interface", "is", "long", "namespace", "new", "object", "private", "protected",
            "public", "return", "static", "string", "struct", "switch", "this", "throw", "try", "using", "var",
            "void", "while" });

        private struct Span { public int Start, Length; public Color Color; }

        /// <summary>Colours again only when the text or language changed since the last colouring.</summary>
        internal static void Refresh(Scintilla s)
        {
            if (s.Lexer != s.LexedLanguage || !string.Equals(s.BoxText, s.LexedText, StringComparison.Ordinal)) Apply(s);
        }

        internal static void Apply(Scintilla s)
        {
            string lang = s.Lexer;
            string text = s.BoxText;
            s.LexedLanguage = lang;
            s.LexedText = text;
            List<Span> spans = new List<Span>();
            // Text longer than MaxLength gets no colour at all here, whereas Scintilla styles
            // documents of any length.
            if (text.Length <= MaxLength)
            {
                if (lang == "xml" || lang == "html" || lang == "hypertext") Markup(text, spans);
                else if (lang == "cs" || lang == "cpp" || lang == "json" || lang == "js") CLike(text, spans);
                else if (lang == "ini" || lang == "props") Ini(text, spans);
            }
            if (spans.Count == 0 && !s.Coloured) return;
            var box = s.Box;
            s.WithoutRecording(() =>
            {
                int start = box.SelectionStart, length = box.SelectionLength;
                int firstVisible = box.IsHandleCreated ? box.GetCharIndexFromPosition(new Point(1, 1)) : 0;
                bool coloured = false;
                if (spans.Count > 0)
                {
                    // The whole text goes in once as RTF, which is far quicker than colouring span by
                    // span; if the box does not give back the same text, it is set back uncoloured.
                    List<Span> runs = Runs(text, spans);
                    box.Rtf = ToRtf(text, runs, box.Font);
                    coloured = box.Text == text;
                    if (!coloured) box.Text = text;
                    // Mono's RTF reader gives a one-character run the colour of the run before it, so
                    // those are coloured again one by one (slow, hence the limit).
                    int fixes = 0;
                    for (int i = 1; coloured && i < runs.Count && fixes < MaxSingleFixes; i++)
                    {
                        if (runs[i].Length != 1) continue;
                        box.Select(runs[i].Start, 1);
                        box.SelectionColor = runs[i].Color.IsEmpty ? box.ForeColor : runs[i].Color;
                        fixes++;
                    }
                }
                else
                {
                    box.SelectAll();
                    box.SelectionColor = box.ForeColor;
                }
                if (box.IsHandleCreated && firstVisible > 0)
                {
                    box.Select(box.TextLength, 0);
                    box.ScrollToCaret();
                    box.Select(firstVisible, 0);
                    box.ScrollToCaret();
                }
                box.Select(start, length);
                s.Coloured = coloured;
            });
            s.GutterPanel.Invalidate();
        }

        // Runs cover the whole text (Color.Empty for uncoloured text); blank gaps join the run before.
        private static List<Span> Runs(string text, List<Span> spans)
        {
            var runs = new List<Span>();
            int pos = 0;
            foreach (Span sp in spans)
            {
                if (sp.Start < pos) continue;
                AddRun(runs, text, pos, sp.Start, Color.Empty);
                AddRun(runs, text, sp.Start, sp.Start + sp.Length, sp.Color);
                pos = sp.Start + sp.Length;
            }
            AddRun(runs, text, pos, text.Length, Color.Empty);
            return runs;
        }

        private static void AddRun(List<Span> runs, string text, int start, int end, Color c)
        {
            if (end <= start) return;
            if (runs.Count > 0)
            {
                Span last = runs[runs.Count - 1];
                bool blank = true;
                for (int i = start; i < end && blank; i++) blank = char.IsWhiteSpace(text[i]);
                if (last.Color == c || blank)
                {
                    last.Length += end - start;
                    runs[runs.Count - 1] = last;
                    return;
                }
            }
            runs.Add(new Span { Start = start, Length = end - start, Color = c });
        }

        private static string ToRtf(string text, List<Span> runs, Font font)
        {
            var colours = new List<Color>();
            var sb = new StringBuilder(text.Length * 2);
            var body = new StringBuilder(text.Length + runs.Count * 6);
            foreach (Span run in runs)
            {
                int c = 0;
                if (!run.Color.IsEmpty)
                {
                    c = colours.IndexOf(run.Color) + 1;
                    if (c == 0) { colours.Add(run.Color); c = colours.Count; }
                }
                body.Append("\\cf").Append(c).Append(' ');
                Escape(text, run.Start, run.Start + run.Length, body);
            }
            sb.Append("{\\rtf1\\ansi\\deff0{\\fonttbl{\\f0\\fmodern ").Append(font.Name).Append(";}}{\\colortbl ;");
            foreach (Color c in colours)
                sb.Append("\\red").Append(c.R).Append("\\green").Append(c.G).Append("\\blue").Append(c.B).Append(';');
            sb.Append("}\\f0\\fs").Append((int)Math.Round(font.SizeInPoints * 2)).Append(' ');
            sb.Append(body).Append('}');
            return sb.ToString();
        }

        private static void Escape(string t, int from, int to, StringBuilder sb)
        {
            for (int i = from; i < to; i++)
            {
                char c = t[i];
                switch (c)
                {
                    case '\\': sb.Append("\\\\"); break;
                    case '{': sb.Append("\\{"); break;
                    case '}': sb.Append("\\}"); break;
                    case '\n': sb.Append("\\par\n"); break;
                    case '\t': sb.Append("\\tab "); break;
                    default:
                        if (c > 127) sb.Append("\\u").Append((int)(short)c).Append('?');
                        else sb.Append(c);
                        break;
                }
            }
        }

        private static void Add(List<Span> spans, int start, int end, Color c)
        {
            if (end > start) spans.Add(new Span { Start = start, Length = end - start, Color = c });
        }

        private static int EndOf(string text, string close, int from)
        {
            int e = text.IndexOf(close, from, StringComparison.Ordinal);
            return e < 0 ? text.Length : e + close.Length;
        }

        private static void Markup(string t, List<Span> spans)
        {
            int n = t.Length, i = 0;
            while (i < n)
            {
                char c = t[i];
                if (c == '<')
                {
                    if (string.CompareOrdinal(t, i, "<!--", 0, 4) == 0) { int e = EndOf(t, "-->", i + 4); Add(spans, i, e, Comment); i = e; continue; }
                    if (string.CompareOrdinal(t, i, "<![CDATA[", 0, 9) == 0) { int e = EndOf(t, "]]>", i + 9); Add(spans, i, e, CData); i = e; continue; }
                    int j = i + 1;
                    while (j < n && (t[j] == '/' || t[j] == '?' || t[j] == '!')) j++;
                    while (j < n && !char.IsWhiteSpace(t[j]) && t[j] != '>' && t[j] != '/' && t[j] != '<') j++;
                    Add(spans, i, j, Tag);
                    while (j < n && t[j] != '>' && t[j] != '<')
                    {
                        char d = t[j];
                        if (d == '"' || d == '\'')
                        {
                            int e = t.IndexOf(d, j + 1);
                            e = e < 0 ? n : e + 1;
                            Add(spans, j, e, Value);
                            j = e;
                        }
                        else if (char.IsLetter(d) || d == '_' || d == ':')
                        {
                            int e = j;
                            while (e < n && !char.IsWhiteSpace(t[e]) && t[e] != '=' && t[e] != '>' && t[e] != '/') e++;
                            Add(spans, j, e, Attribute);
                            j = e;
                        }
                        else if (d == '/' || d == '?') { Add(spans, j, j + 1, Tag); j++; }
                        else j++;
                    }
                    if (j < n && t[j] == '>') { Add(spans, j, j + 1, Tag); j++; }
                    i = j;
                }
                else if (c == '&')
                {
                    int e = t.IndexOf(';', i);
                    if (e > i && e - i <= 10) { Add(spans, i, e + 1, Entity); i = e + 1; } else i++;
                }
                else i++;
            }
        }

        /// <summary>
        /// Styles only comments, strings, numbers and one fixed keyword list, and treats json and
        /// js like C#. Scintilla's cpp lexer also gives preprocessor lines, operators and
        /// identifiers their own styles, and it takes its keyword sets from the caller rather than
        /// from a built-in list.
        /// </summary>
        private static void CLike(string t, List<Span> spans)
        {
            int n = t.Length, i = 0;
            while (i < n)
            {
                char c = t[i];
                if (c == '/' && i + 1 < n && t[i + 1] == '/') { int e = t.IndexOf('\n', i); e = e < 0 ? n : e; Add(spans, i, e, Comment); i = e; }
                else if (c == '/' && i + 1 < n && t[i + 1] == '*') { int e = EndOf(t, "*/", i + 2); Add(spans, i, e, Comment); i = e; }
                else if (c == '"' || c == '\'')
                {
                    int e = i + 1;
                    while (e < n && t[e] != c && t[e] != '\n') { if (t[e] == '\\') e++; e++; }
                    e = Math.Min(n, e + 1);
                    Add(spans, i, e, Str);
                    i = e;
                }
                else if (char.IsDigit(c) || (c == '-' && i + 1 < n && char.IsDigit(t[i + 1]) && (i == 0 || !char.IsLetterOrDigit(t[i - 1]))))
                {
                    int e = i + 1;
                    while (e < n && (char.IsLetterOrDigit(t[e]) || t[e] == '.' || ((t[e] == '+' || t[e] == '-') && (t[e - 1] == 'e' || t[e - 1] == 'E')))) e++;
                    Add(spans, i, e, Number);
                    i = e;
                }
                else if (char.IsLetter(c) || c == '_')
                {
                    int e = i + 1;
                    while (e < n && (char.IsLetterOrDigit(t[e]) || t[e] == '_')) e++;
                    // Keywords here come from the hard-coded set above, so words missing from it,
                    // such as "sealed" or "override", stay uncoloured; in Scintilla the keyword
                    // list is configurable.
                    if (Keywords.Contains(t.Substring(i, e - i))) Add(spans, i, e, Keyword);
                    i = e;
                }
                else i++;
            }
        }

        private static void Ini(string t, List<Span> spans)
        {
            int i = 0, n = t.Length;
            while (i < n)
            {
                int e = t.IndexOf('\n', i);
                if (e < 0) e = n;
                int k = i;
                while (k < e && (t[k] == ' ' || t[k] == '\t')) k++;
                if (k < e)
                {
                    if (t[k] == ';' || t[k] == '#') Add(spans, k, e, Comment);
                    else if (t[k] == '[') { int r = t.IndexOf(']', k, e - k); Add(spans, k, r < 0 ? e : r + 1, Section); }
                    else { int eq = t.IndexOf('=', k, e - k); if (eq > k) Add(spans, k, eq, Key); }
                }
                i = e + 1;
            }
        }
    }
}
