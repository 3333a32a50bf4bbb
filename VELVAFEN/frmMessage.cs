/*
 * Shows a message either as plain text in a text box or through a web browser control. Setting
 * Info fills the text box and writes the same text to a temporary file, which the browser then
 * loads. pType is read on Load to pick the visible control, so it must be set before the form is
 * shown.
 */
using System;
using System.Windows.Forms;
using System.IO;
using LORVATRO.UI;


namespace VELVAFEN
{
    public partial class frmMessage : frmUI
    {
        public enum eType
        {
            html,
            xml,
            text
        } 

        public eType pType=eType.text;

        public frmMessage()
        {
            InitializeComponent();
        }

        public string Info
        {
            set
            {
                txtInfo.Text = value;
                SaveString();
            }
            get
            {
                return txtInfo.Text;
            }
        }

        private void SaveString()
        {
            try
            {
                // Each assignment to Info creates a new temp file. Any failure in writing or
                // navigating is swallowed by the empty catch, while the text box keeps the new
                // text.
                string path = Path.GetTempFileName();
                StreamWriter sw = new StreamWriter(path, false);
                sw.Write(txtInfo.Text);
                sw.Close();

                Uri urlToDoc = new Uri(path);
                webBrowserMessage.Url = urlToDoc;
            }
            catch { }
        }

        private void brnClose_myClick(object sender, EventArgs e)
        {
            Close();
        }

        private void frmMessage_Load(object sender, EventArgs e)
        {
            // Both html and xml fall to the else branch and show the browser.
            if (pType == eType.text)
            {
                webBrowserMessage.Visible = false;
                txtInfo.Visible = true;
            }
            else
            {
                webBrowserMessage.Visible = true;
                txtInfo.Visible = false;
            }
        }



    }
}
