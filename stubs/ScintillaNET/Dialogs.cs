// Stand-in for the ScintillaNET 2.x editor (see Scintilla.cs), written from the callers on a plain
// Windows Forms RichTextBox: the find/replace window and the go-to-line dialog it opens.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace ScintillaNET
{
    /// <summary>
    /// This window offers only a match-case option, unlike ScintillaNET's own find/replace dialog,
    /// which also has whole-word and regular-expression search options.
    /// </summary>
    internal class FindReplaceDialog : Form
    {
        private readonly Scintilla s;
        private readonly TextBox txtFind = new TextBox { Name = "txtFind" };
        private readonly TextBox txtReplace = new TextBox { Name = "txtReplace" };
        private readonly Label lblReplace = new Label { Text = "Replace with:", AutoSize = true };
        private readonly CheckBox chkMatchCase = new CheckBox { Name = "chkMatchCase", Text = "Match case", AutoSize = true };
        private readonly Button btnFindNext = new Button { Name = "btnFindNext", Text = "Find Next" };
        private readonly Button btnFindPrevious = new Button { Name = "btnFindPrevious", Text = "Find Previous" };
        private readonly Button btnReplace = new Button { Name = "btnReplace", Text = "Replace" };
        private readonly Button btnReplaceAll = new Button { Name = "btnReplaceAll", Text = "Replace All" };
        private readonly Label lblStatus = new Label { Name = "lblStatus", AutoSize = true, ForeColor = Color.DarkRed };

        internal FindReplaceDialog(Scintilla s)
        {
            this.s = s;
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(420, 130);
            var lblFind = new Label { Text = "Find what:", AutoSize = true, Location = new Point(8, 12) };
            txtFind.SetBounds(95, 9, 200, 20);
            lblReplace.Location = new Point(8, 40);
            txtReplace.SetBounds(95, 37, 200, 20);
            chkMatchCase.Location = new Point(95, 66);
            lblStatus.Location = new Point(8, 100);
            btnFindNext.SetBounds(305, 7, 105, 24);
            btnFindPrevious.SetBounds(305, 35, 105, 24);
            btnReplace.SetBounds(305, 63, 105, 24);
            btnReplaceAll.SetBounds(305, 91, 105, 24);
            Controls.AddRange(new Control[] { lblFind, txtFind, lblReplace, txtReplace, chkMatchCase, lblStatus,
                btnFindNext, btnFindPrevious, btnReplace, btnReplaceAll });
            AcceptButton = btnFindNext;
            KeyPreview = true;
            KeyDown += (o, e) => { if (e.KeyCode == Keys.Escape) Hide(); };
            FormClosing += (o, e) => { if (e.CloseReason == CloseReason.UserClosing) { e.Cancel = true; Hide(); } };

            btnFindNext.Click += (o, e) => Report(s.FindReplace.FindNext(txtFind.Text, chkMatchCase.Checked, false));
            btnFindPrevious.Click += (o, e) => Report(s.FindReplace.FindNext(txtFind.Text, chkMatchCase.Checked, true));
            btnReplace.Click += (o, e) => Report(s.FindReplace.ReplaceNext(txtFind.Text, txtReplace.Text, chkMatchCase.Checked));
            btnReplaceAll.Click += (o, e) =>
            {
                int n = s.FindReplace.ReplaceAll(txtFind.Text, txtReplace.Text, chkMatchCase.Checked);
                lblStatus.Text = n + " occurrence(s) replaced.";
            };
        }

        internal string FindText { get { return txtFind.Text; } set { txtFind.Text = value; } }

        internal void SetMode(bool replace)
        {
            Text = replace ? "Replace" : "Find";
            lblReplace.Visible = txtReplace.Visible = btnReplace.Visible = btnReplaceAll.Visible = replace;
            lblStatus.Text = "";
            txtFind.Focus();
            txtFind.SelectAll();
        }

        private void Report(bool found)
        {
            lblStatus.Text = found ? "" : "\"" + txtFind.Text + "\" was not found.";
        }
    }

    internal class GoToDialog : Form
    {
        private readonly NumericUpDown number = new NumericUpDown { Name = "numLine" };

        internal GoToDialog(int current, int count)
        {
            Text = "Go To Line";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = MaximizeBox = false;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(260, 90);
            var label = new Label { Text = "Line number (1 - " + count + "):", AutoSize = true, Location = new Point(10, 12) };
            number.Minimum = 1;
            number.Maximum = Math.Max(1, count);
            number.Value = Math.Max(1, Math.Min(current, count));
            number.SetBounds(10, 32, 240, 20);
            var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
            var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            ok.SetBounds(94, 60, 75, 24);
            cancel.SetBounds(175, 60, 75, 24);
            Controls.AddRange(new Control[] { label, number, ok, cancel });
            AcceptButton = ok;
            CancelButton = cancel;
            Shown += (o, e) => { number.Focus(); number.Select(0, number.Text.Length); };
        }

        internal int LineNumber { get { return (int)number.Value; } }
    }
}
