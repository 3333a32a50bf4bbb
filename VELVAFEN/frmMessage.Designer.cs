namespace VELVAFEN
{
    partial class frmMessage
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.brnClose = new LORVATRO.UI.EPObutton();
            this.txtInfo = new System.Windows.Forms.TextBox();
            this.webBrowserMessage = new System.Windows.Forms.WebBrowser();
            this.SuspendLayout();
            // 
            // brnClose
            // 
            this.brnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.brnClose.BackColor = System.Drawing.Color.FromArgb(203, 219, 234);
            this.brnClose.Caption = "Close";
            this.brnClose.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.brnClose.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.brnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.brnClose.Image = null;
            this.brnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.brnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.brnClose.Info = null;
            this.brnClose.Location = new System.Drawing.Point(249, 370);
            this.brnClose.Name = "brnClose";
            this.brnClose.Ratio = 25;
            this.brnClose.RectangleTextBox = false;
            this.brnClose.Size = new System.Drawing.Size(60, 23);
            this.brnClose.TabIndex = 58;
            this.brnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.brnClose.UseBackColorSame = false;
            this.brnClose.UseRectangle = true;
            this.brnClose.useResolution = false;
            this.brnClose.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.brnClose_myClick);
            // 
            // txtInfo
            // 
            this.txtInfo.Location = new System.Drawing.Point(6, 25);
            this.txtInfo.Multiline = true;
            this.txtInfo.Name = "txtInfo";
            this.txtInfo.Size = new System.Drawing.Size(545, 339);
            this.txtInfo.TabIndex = 59;
            // 
            // webBrowserMessage
            // 
            this.webBrowserMessage.Location = new System.Drawing.Point(6, 27);
            this.webBrowserMessage.MinimumSize = new System.Drawing.Size(20, 20);
            this.webBrowserMessage.Name = "webBrowserMessage";
            this.webBrowserMessage.Size = new System.Drawing.Size(545, 337);
            this.webBrowserMessage.TabIndex = 60;
            this.webBrowserMessage.Visible = false;
            // 
            // frmMessage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(558, 398);
            this.Controls.Add(this.webBrowserMessage);
            this.Controls.Add(this.txtInfo);
            this.Controls.Add(this.brnClose);
            this.Name = "frmMessage";
            this.Text = "Info";
            this.TopMost = true;
            this.Load += new System.EventHandler(this.frmMessage_Load);
            this.Controls.SetChildIndex(this.brnClose, 0);
            this.Controls.SetChildIndex(this.txtInfo, 0);
            this.Controls.SetChildIndex(this.webBrowserMessage, 0);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal LORVATRO.UI.EPObutton brnClose;
        private System.Windows.Forms.TextBox txtInfo;
        private System.Windows.Forms.WebBrowser webBrowserMessage;
    }
}
