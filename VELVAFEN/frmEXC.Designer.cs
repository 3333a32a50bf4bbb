using LORVATRO.UI; using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace VELVAFEN
{
    public class frmEXC : LORVATRO.UI.frmUI
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        internal EPOlabel lblURL;
        LORVATROTabControl lorvatroTabControlEXC;
        EPOtabPage tabPage1;
        EPOtabPage tabPage2;
        EPOtabPage tabPage3;
        internal EPOlabel epOlabel6;
        internal EPOlabel epOlabel7;
        internal EPOlabel epOlabel8;
        internal EPOlabel epOlabel5;
        internal EPOlabel epOlabel4;
        internal EPOlabel epOlabel3;
        internal EPOlabel epOlabel2;
        internal EPOlabel epOlabel1;
        internal EPOtextbox txtFilter;
        internal EPOlabel epOlabel9;
        internal EPOlabel epOlabel10;
        internal EPOlabel epOlabel11;
        internal EPObutton btnCancel;
        internal EPObutton btnNext;
        internal EPObutton epObutton1;
        internal EPObutton btnNext2;
        internal EPObutton btnPrevious;
        internal EPObutton epObutton3;
        internal EPObutton epObutton4;
        internal EPObutton btnFinish;
        public EPOtextbox txtSAPLanguage;
        public EPOtextbox txtSAPClient;
        public EPOtextbox txtSoapAction;
        public EPOtextbox txtTimeout;
        public EPOtextbox txtPassword;
        public EPOtextbox txtLogin;
        public EPOtextbox txtURL;
        private System.Windows.Forms.CheckBox checkBoxXSD;
        private System.Windows.Forms.ListView listViewEXC;
        private System.Windows.Forms.ColumnHeader FM;
        private System.Windows.Forms.ColumnHeader Note;
        private System.Windows.Forms.RadioButton radioJSON;
        private System.Windows.Forms.RadioButton radioWSDL;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.RadioButton radioJSONP;
        public EPOtextbox txtURLgenerated;
        private EPOlabel lblJSONStrip;
        private EPOlabel lblJSONFormat;
        private System.Windows.Forms.ComboBox comJSONStrip;
        private System.Windows.Forms.ComboBox comJSONFormat;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.lblURL = new LORVATRO.UI.EPOlabel();
            this.lorvatroTabControlEXC = new LORVATRO.UI.LORVATROTabControl();
            this.tabPage1 = new LORVATRO.UI.EPOtabPage();
            this.btnCancel = new LORVATRO.UI.EPObutton();
            this.btnNext = new LORVATRO.UI.EPObutton();
            this.txtSAPLanguage = new LORVATRO.UI.EPOtextbox();
            this.epOlabel6 = new LORVATRO.UI.EPOlabel();
            this.txtSAPClient = new LORVATRO.UI.EPOtextbox();
            this.epOlabel7 = new LORVATRO.UI.EPOlabel();
            this.txtSoapAction = new LORVATRO.UI.EPOtextbox();
            this.epOlabel8 = new LORVATRO.UI.EPOlabel();
            this.txtTimeout = new LORVATRO.UI.EPOtextbox();
            this.epOlabel5 = new LORVATRO.UI.EPOlabel();
            this.txtPassword = new LORVATRO.UI.EPOtextbox();
            this.epOlabel4 = new LORVATRO.UI.EPOlabel();
            this.txtLogin = new LORVATRO.UI.EPOtextbox();
            this.epOlabel3 = new LORVATRO.UI.EPOlabel();
            this.epOlabel2 = new LORVATRO.UI.EPOlabel();
            this.epOlabel1 = new LORVATRO.UI.EPOlabel();
            this.txtURL = new LORVATRO.UI.EPOtextbox();
            this.tabPage2 = new LORVATRO.UI.EPOtabPage();
            this.btnPrevious = new LORVATRO.UI.EPObutton();
            this.epObutton1 = new LORVATRO.UI.EPObutton();
            this.btnNext2 = new LORVATRO.UI.EPObutton();
            this.epOlabel10 = new LORVATRO.UI.EPOlabel();
            this.txtFilter = new LORVATRO.UI.EPOtextbox();
            this.epOlabel9 = new LORVATRO.UI.EPOlabel();
            this.tabPage3 = new LORVATRO.UI.EPOtabPage();
            this.txtURLgenerated = new LORVATRO.UI.EPOtextbox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.comJSONStrip = new System.Windows.Forms.ComboBox();
            this.comJSONFormat = new System.Windows.Forms.ComboBox();
            this.lblJSONStrip = new LORVATRO.UI.EPOlabel();
            this.lblJSONFormat = new LORVATRO.UI.EPOlabel();
            this.radioJSONP = new System.Windows.Forms.RadioButton();
            this.radioWSDL = new System.Windows.Forms.RadioButton();
            this.radioJSON = new System.Windows.Forms.RadioButton();
            this.checkBoxXSD = new System.Windows.Forms.CheckBox();
            this.listViewEXC = new System.Windows.Forms.ListView();
            this.FM = new System.Windows.Forms.ColumnHeader();
            this.Note = new System.Windows.Forms.ColumnHeader();
            this.epObutton3 = new LORVATRO.UI.EPObutton();
            this.epObutton4 = new LORVATRO.UI.EPObutton();
            this.btnFinish = new LORVATRO.UI.EPObutton();
            this.epOlabel11 = new LORVATRO.UI.EPOlabel();
            this.lorvatroTabControlEXC.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.tabPage2.SuspendLayout();
            this.tabPage3.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblURL
            // 
            this.lblURL.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.lblURL.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.lblURL.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblURL.Location = new System.Drawing.Point(-76, 117);
            this.lblURL.Name = "lblURL";
            this.lblURL.Size = new System.Drawing.Size(50, 20);
            this.lblURL.TabIndex = 24;
            this.lblURL.Text = "URL:";
            this.lblURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.lblURL.useResolution = false;
            // 
            // lorvatroTabControlEXC
            // 
            this.lorvatroTabControlEXC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lorvatroTabControlEXC.Controls.Add(this.tabPage1);
            this.lorvatroTabControlEXC.Controls.Add(this.tabPage2);
            this.lorvatroTabControlEXC.Controls.Add(this.tabPage3);
            this.lorvatroTabControlEXC.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed;
            this.lorvatroTabControlEXC.Location = new System.Drawing.Point(6, 26);
            this.lorvatroTabControlEXC.Name = "lorvatroTabControlEXC";
            this.lorvatroTabControlEXC.Padding = new System.Drawing.Point(10, 6);
            this.lorvatroTabControlEXC.SelectedIndex = 0;
            this.lorvatroTabControlEXC.Size = new System.Drawing.Size(737, 396);
            this.lorvatroTabControlEXC.TabIndex = 41;
            this.lorvatroTabControlEXC.SelectedIndexChanged += new System.EventHandler(this.lorvatroTabControlEXC_SelectedIndexChanged);
            // 
            // tabPage1
            // 
            this.tabPage1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.tabPage1.Controls.Add(this.btnCancel);
            this.tabPage1.Controls.Add(this.btnNext);
            this.tabPage1.Controls.Add(this.txtSAPLanguage);
            this.tabPage1.Controls.Add(this.epOlabel6);
            this.tabPage1.Controls.Add(this.txtSAPClient);
            this.tabPage1.Controls.Add(this.epOlabel7);
            this.tabPage1.Controls.Add(this.txtSoapAction);
            this.tabPage1.Controls.Add(this.epOlabel8);
            this.tabPage1.Controls.Add(this.txtTimeout);
            this.tabPage1.Controls.Add(this.epOlabel5);
            this.tabPage1.Controls.Add(this.txtPassword);
            this.tabPage1.Controls.Add(this.epOlabel4);
            this.tabPage1.Controls.Add(this.txtLogin);
            this.tabPage1.Controls.Add(this.epOlabel3);
            this.tabPage1.Controls.Add(this.epOlabel2);
            this.tabPage1.Controls.Add(this.epOlabel1);
            this.tabPage1.Controls.Add(this.txtURL);
            this.tabPage1.Location = new System.Drawing.Point(4, 28);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage1.Size = new System.Drawing.Size(729, 364);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "Step1";
            this.tabPage1.Click += new System.EventHandler(this.tabPage1_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.btnCancel.Caption = "Cancel";
            this.btnCancel.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnCancel.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnCancel.Cursor = System.Windows.Forms.Cursors.Default;
            this.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnCancel.Image = null;
            this.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnCancel.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnCancel.Info = null;
            this.btnCancel.Location = new System.Drawing.Point(598, 335);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Ratio = 25;
            this.btnCancel.RectangleTextBox = false;
            this.btnCancel.Size = new System.Drawing.Size(60, 23);
            this.btnCancel.TabIndex = 55;
            this.btnCancel.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnCancel.ToolTipText = null;
            this.btnCancel.UseBackColorSame = false;
            this.btnCancel.UseRectangle = true;
            this.btnCancel.useResolution = false;
            this.btnCancel.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnCancel_myClick_1);
            // 
            // btnNext
            // 
            this.btnNext.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnNext.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.btnNext.Caption = "Next >>";
            this.btnNext.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnNext.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnNext.Cursor = System.Windows.Forms.Cursors.Default;
            this.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnNext.Image = null;
            this.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnNext.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnNext.Info = null;
            this.btnNext.Location = new System.Drawing.Point(662, 335);
            this.btnNext.Name = "btnNext";
            this.btnNext.Ratio = 25;
            this.btnNext.RectangleTextBox = false;
            this.btnNext.Size = new System.Drawing.Size(60, 23);
            this.btnNext.TabIndex = 54;
            this.btnNext.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnNext.ToolTipText = null;
            this.btnNext.UseBackColorSame = false;
            this.btnNext.UseRectangle = true;
            this.btnNext.useResolution = false;
            this.btnNext.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnNext_myClick_1);
            // 
            // txtSAPLanguage
            // 
            this.txtSAPLanguage.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtSAPLanguage.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtSAPLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtSAPLanguage.CanBeBlank = true;
            this.txtSAPLanguage.Caption = "";
            this.txtSAPLanguage.Color = System.Drawing.Color.White;
            this.txtSAPLanguage.IsEmail = false;
            this.txtSAPLanguage.Location = new System.Drawing.Point(390, 163);
            this.txtSAPLanguage.Multiline = false;
            this.txtSAPLanguage.Name = "txtSAPLanguage";
            this.txtSAPLanguage.PasswordChar = '\0';
            this.txtSAPLanguage.Ratio = 10;
            this.txtSAPLanguage.RectangleTextBox = false;
            this.txtSAPLanguage.Size = new System.Drawing.Size(331, 23);
            this.txtSAPLanguage.TabIndex = 53;
            this.txtSAPLanguage.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtSAPLanguage.useResolution = false;
            this.txtSAPLanguage.Value = "";
            // 
            // epOlabel6
            // 
            this.epOlabel6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel6.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel6.Location = new System.Drawing.Point(276, 164);
            this.epOlabel6.Name = "epOlabel6";
            this.epOlabel6.Size = new System.Drawing.Size(109, 20);
            this.epOlabel6.TabIndex = 52;
            this.epOlabel6.Text = "SAP-Language:";
            this.epOlabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel6.useResolution = false;
            // 
            // txtSAPClient
            // 
            this.txtSAPClient.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtSAPClient.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtSAPClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtSAPClient.CanBeBlank = true;
            this.txtSAPClient.Caption = "";
            this.txtSAPClient.Color = System.Drawing.Color.White;
            this.txtSAPClient.IsEmail = false;
            this.txtSAPClient.Location = new System.Drawing.Point(390, 134);
            this.txtSAPClient.Multiline = false;
            this.txtSAPClient.Name = "txtSAPClient";
            this.txtSAPClient.PasswordChar = '\0';
            this.txtSAPClient.Ratio = 10;
            this.txtSAPClient.RectangleTextBox = false;
            this.txtSAPClient.Size = new System.Drawing.Size(331, 23);
            this.txtSAPClient.TabIndex = 51;
            this.txtSAPClient.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtSAPClient.useResolution = false;
            this.txtSAPClient.Value = "";
            // 
            // epOlabel7
            // 
            this.epOlabel7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel7.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel7.Location = new System.Drawing.Point(299, 135);
            this.epOlabel7.Name = "epOlabel7";
            this.epOlabel7.Size = new System.Drawing.Size(86, 20);
            this.epOlabel7.TabIndex = 50;
            this.epOlabel7.Text = "SAP-Client:";
            this.epOlabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel7.useResolution = false;
            // 
            // txtSoapAction
            // 
            this.txtSoapAction.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtSoapAction.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtSoapAction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtSoapAction.CanBeBlank = true;
            this.txtSoapAction.Caption = "/LORVATRO1/GFMC_FUNCTION_LIST";
            this.txtSoapAction.Color = System.Drawing.Color.White;
            this.txtSoapAction.IsEmail = false;
            this.txtSoapAction.Location = new System.Drawing.Point(390, 106);
            this.txtSoapAction.Multiline = false;
            this.txtSoapAction.Name = "txtSoapAction";
            this.txtSoapAction.PasswordChar = '\0';
            this.txtSoapAction.Ratio = 10;
            this.txtSoapAction.RectangleTextBox = false;
            this.txtSoapAction.Size = new System.Drawing.Size(332, 23);
            this.txtSoapAction.TabIndex = 49;
            this.txtSoapAction.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtSoapAction.useResolution = false;
            this.txtSoapAction.Value = "/LORVATRO1/GFMC_FUNCTION_LIST";
            // 
            // epOlabel8
            // 
            this.epOlabel8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel8.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel8.Location = new System.Drawing.Point(276, 106);
            this.epOlabel8.Name = "epOlabel8";
            this.epOlabel8.Size = new System.Drawing.Size(109, 20);
            this.epOlabel8.TabIndex = 48;
            this.epOlabel8.Text = "SOAP Action:";
            this.epOlabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel8.useResolution = false;
            // 
            // txtTimeout
            // 
            this.txtTimeout.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtTimeout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtTimeout.CanBeBlank = true;
            this.txtTimeout.Caption = "";
            this.txtTimeout.Color = System.Drawing.Color.White;
            this.txtTimeout.IsEmail = false;
            this.txtTimeout.Location = new System.Drawing.Point(71, 162);
            this.txtTimeout.Multiline = false;
            this.txtTimeout.Name = "txtTimeout";
            this.txtTimeout.PasswordChar = '\0';
            this.txtTimeout.Ratio = 10;
            this.txtTimeout.RectangleTextBox = false;
            this.txtTimeout.Size = new System.Drawing.Size(205, 23);
            this.txtTimeout.TabIndex = 47;
            this.txtTimeout.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtTimeout.useResolution = false;
            this.txtTimeout.Value = "";
            // 
            // epOlabel5
            // 
            this.epOlabel5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel5.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel5.Location = new System.Drawing.Point(6, 163);
            this.epOlabel5.Name = "epOlabel5";
            this.epOlabel5.Size = new System.Drawing.Size(59, 20);
            this.epOlabel5.TabIndex = 46;
            this.epOlabel5.Text = "Timeout:";
            this.epOlabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel5.useResolution = false;
            // 
            // txtPassword
            // 
            this.txtPassword.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtPassword.CanBeBlank = true;
            this.txtPassword.Caption = "";
            this.txtPassword.Color = System.Drawing.Color.White;
            this.txtPassword.IsEmail = false;
            this.txtPassword.Location = new System.Drawing.Point(71, 133);
            this.txtPassword.Multiline = false;
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.PasswordChar = '*';
            this.txtPassword.Ratio = 10;
            this.txtPassword.RectangleTextBox = false;
            this.txtPassword.Size = new System.Drawing.Size(205, 23);
            this.txtPassword.TabIndex = 45;
            this.txtPassword.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtPassword.useResolution = false;
            this.txtPassword.Value = "";
            // 
            // epOlabel4
            // 
            this.epOlabel4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel4.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel4.Location = new System.Drawing.Point(6, 134);
            this.epOlabel4.Name = "epOlabel4";
            this.epOlabel4.Size = new System.Drawing.Size(59, 20);
            this.epOlabel4.TabIndex = 44;
            this.epOlabel4.Text = "Password:";
            this.epOlabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel4.useResolution = false;
            // 
            // txtLogin
            // 
            this.txtLogin.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtLogin.CanBeBlank = true;
            this.txtLogin.Caption = "";
            this.txtLogin.Color = System.Drawing.Color.White;
            this.txtLogin.IsEmail = false;
            this.txtLogin.Location = new System.Drawing.Point(71, 105);
            this.txtLogin.Multiline = false;
            this.txtLogin.Name = "txtLogin";
            this.txtLogin.PasswordChar = '\0';
            this.txtLogin.Ratio = 10;
            this.txtLogin.RectangleTextBox = false;
            this.txtLogin.Size = new System.Drawing.Size(205, 23);
            this.txtLogin.TabIndex = 43;
            this.txtLogin.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtLogin.useResolution = false;
            this.txtLogin.Value = "";
            // 
            // epOlabel3
            // 
            this.epOlabel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel3.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel3.Location = new System.Drawing.Point(6, 105);
            this.epOlabel3.Name = "epOlabel3";
            this.epOlabel3.Size = new System.Drawing.Size(59, 20);
            this.epOlabel3.TabIndex = 42;
            this.epOlabel3.Text = "Login:";
            this.epOlabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel3.useResolution = false;
            // 
            // epOlabel2
            // 
            this.epOlabel2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel2.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel2.Font = new System.Drawing.Font("Microsoft Sans Serif", 14F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel2.Location = new System.Drawing.Point(68, 14);
            this.epOlabel2.Name = "epOlabel2";
            this.epOlabel2.Size = new System.Drawing.Size(208, 20);
            this.epOlabel2.TabIndex = 41;
            this.epOlabel2.Text = "LORVATRO Connector";
            this.epOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.epOlabel2.useResolution = false;
            // 
            // epOlabel1
            // 
            this.epOlabel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel1.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel1.Location = new System.Drawing.Point(15, 53);
            this.epOlabel1.Name = "epOlabel1";
            this.epOlabel1.Size = new System.Drawing.Size(50, 20);
            this.epOlabel1.TabIndex = 40;
            this.epOlabel1.Text = "URL:";
            this.epOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel1.useResolution = false;
            // 
            // txtURL
            // 
            this.txtURL.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtURL.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtURL.CanBeBlank = true;
            this.txtURL.Caption = "http://";
            this.txtURL.Color = System.Drawing.Color.White;
            this.txtURL.IsEmail = false;
            this.txtURL.Location = new System.Drawing.Point(72, 53);
            this.txtURL.Multiline = true;
            this.txtURL.Name = "txtURL";
            this.txtURL.PasswordChar = '\0';
            this.txtURL.Ratio = 10;
            this.txtURL.RectangleTextBox = false;
            this.txtURL.Size = new System.Drawing.Size(651, 44);
            this.txtURL.TabIndex = 39;
            this.txtURL.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtURL.useResolution = false;
            this.txtURL.Value = "http://";
            this.txtURL.KeyUp += new System.Windows.Forms.KeyEventHandler(this.txtURL_KeyUp);
            // 
            // tabPage2
            // 
            this.tabPage2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.tabPage2.Controls.Add(this.btnPrevious);
            this.tabPage2.Controls.Add(this.epObutton1);
            this.tabPage2.Controls.Add(this.btnNext2);
            this.tabPage2.Controls.Add(this.epOlabel10);
            this.tabPage2.Controls.Add(this.txtFilter);
            this.tabPage2.Controls.Add(this.epOlabel9);
            this.tabPage2.Location = new System.Drawing.Point(4, 28);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage2.Size = new System.Drawing.Size(729, 364);
            this.tabPage2.TabIndex = 1;
            this.tabPage2.Text = "Step2";
            // 
            // btnPrevious
            // 
            this.btnPrevious.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPrevious.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.btnPrevious.Caption = "<< Previous";
            this.btnPrevious.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnPrevious.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnPrevious.Cursor = System.Windows.Forms.Cursors.Default;
            this.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPrevious.Image = null;
            this.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnPrevious.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnPrevious.Info = null;
            this.btnPrevious.Location = new System.Drawing.Point(573, 336);
            this.btnPrevious.Name = "btnPrevious";
            this.btnPrevious.Ratio = 25;
            this.btnPrevious.RectangleTextBox = false;
            this.btnPrevious.Size = new System.Drawing.Size(83, 23);
            this.btnPrevious.TabIndex = 58;
            this.btnPrevious.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnPrevious.ToolTipText = null;
            this.btnPrevious.UseBackColorSame = false;
            this.btnPrevious.UseRectangle = true;
            this.btnPrevious.useResolution = false;
            this.btnPrevious.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnPrevious_myClick);
            // 
            // epObutton1
            // 
            this.epObutton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.epObutton1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epObutton1.Caption = "Cancel";
            this.epObutton1.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.epObutton1.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.epObutton1.Cursor = System.Windows.Forms.Cursors.Default;
            this.epObutton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.epObutton1.Image = null;
            this.epObutton1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton1.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton1.Info = null;
            this.epObutton1.Location = new System.Drawing.Point(507, 336);
            this.epObutton1.Name = "epObutton1";
            this.epObutton1.Ratio = 25;
            this.epObutton1.RectangleTextBox = false;
            this.epObutton1.Size = new System.Drawing.Size(60, 23);
            this.epObutton1.TabIndex = 57;
            this.epObutton1.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton1.ToolTipText = null;
            this.epObutton1.UseBackColorSame = false;
            this.epObutton1.UseRectangle = true;
            this.epObutton1.useResolution = false;
            this.epObutton1.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.epObutton1_myClick);
            // 
            // btnNext2
            // 
            this.btnNext2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnNext2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.btnNext2.Caption = "Next >>";
            this.btnNext2.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnNext2.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnNext2.Cursor = System.Windows.Forms.Cursors.Default;
            this.btnNext2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnNext2.Image = null;
            this.btnNext2.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnNext2.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnNext2.Info = null;
            this.btnNext2.Location = new System.Drawing.Point(662, 336);
            this.btnNext2.Name = "btnNext2";
            this.btnNext2.Ratio = 25;
            this.btnNext2.RectangleTextBox = false;
            this.btnNext2.Size = new System.Drawing.Size(60, 23);
            this.btnNext2.TabIndex = 56;
            this.btnNext2.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnNext2.ToolTipText = null;
            this.btnNext2.UseBackColorSame = false;
            this.btnNext2.UseRectangle = true;
            this.btnNext2.useResolution = false;
            this.btnNext2.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnNext2_myClick);
            this.btnNext2.Load += new System.EventHandler(this.btnNext2_Load);
            // 
            // epOlabel10
            // 
            this.epOlabel10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel10.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel10.Font = new System.Drawing.Font("Microsoft Sans Serif", 14F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel10.Location = new System.Drawing.Point(68, 21);
            this.epOlabel10.Name = "epOlabel10";
            this.epOlabel10.Size = new System.Drawing.Size(208, 20);
            this.epOlabel10.TabIndex = 46;
            this.epOlabel10.Text = "Filter";
            this.epOlabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.epOlabel10.useResolution = false;
            // 
            // txtFilter
            // 
            this.txtFilter.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtFilter.CanBeBlank = true;
            this.txtFilter.Caption = "BAPI_USER_%";
            this.txtFilter.Color = System.Drawing.Color.White;
            this.txtFilter.IsEmail = false;
            this.txtFilter.Location = new System.Drawing.Point(74, 66);
            this.txtFilter.Multiline = false;
            this.txtFilter.Name = "txtFilter";
            this.txtFilter.PasswordChar = '\0';
            this.txtFilter.Ratio = 10;
            this.txtFilter.RectangleTextBox = false;
            this.txtFilter.Size = new System.Drawing.Size(205, 23);
            this.txtFilter.TabIndex = 45;
            this.txtFilter.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtFilter.useResolution = false;
            this.txtFilter.Value = "BAPI_USER_%";
            this.txtFilter.KeyUp += new System.Windows.Forms.KeyEventHandler(this.txtFilter_KeyUp);
            // 
            // epOlabel9
            // 
            this.epOlabel9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel9.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel9.Location = new System.Drawing.Point(19, 67);
            this.epOlabel9.Name = "epOlabel9";
            this.epOlabel9.Size = new System.Drawing.Size(49, 20);
            this.epOlabel9.TabIndex = 44;
            this.epOlabel9.Text = "Filter:";
            this.epOlabel9.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.epOlabel9.useResolution = false;
            // 
            // tabPage3
            // 
            this.tabPage3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.tabPage3.Controls.Add(this.txtURLgenerated);
            this.tabPage3.Controls.Add(this.groupBox1);
            this.tabPage3.Controls.Add(this.listViewEXC);
            this.tabPage3.Controls.Add(this.epObutton3);
            this.tabPage3.Controls.Add(this.epObutton4);
            this.tabPage3.Controls.Add(this.btnFinish);
            this.tabPage3.Controls.Add(this.epOlabel11);
            this.tabPage3.Location = new System.Drawing.Point(4, 28);
            this.tabPage3.Name = "tabPage3";
            this.tabPage3.Size = new System.Drawing.Size(729, 364);
            this.tabPage3.TabIndex = 2;
            this.tabPage3.Text = "Step3";
            this.tabPage3.Click += new System.EventHandler(this.tabPage3_Click);
            // 
            // txtURLgenerated
            // 
            this.txtURLgenerated.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtURLgenerated.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.txtURLgenerated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtURLgenerated.CanBeBlank = true;
            this.txtURLgenerated.Caption = "http://";
            this.txtURLgenerated.Color = System.Drawing.Color.White;
            this.txtURLgenerated.IsEmail = false;
            this.txtURLgenerated.Location = new System.Drawing.Point(4, 203);
            this.txtURLgenerated.Multiline = true;
            this.txtURLgenerated.Name = "txtURLgenerated";
            this.txtURLgenerated.PasswordChar = '\0';
            this.txtURLgenerated.Ratio = 10;
            this.txtURLgenerated.RectangleTextBox = false;
            this.txtURLgenerated.Size = new System.Drawing.Size(720, 31);
            this.txtURLgenerated.TabIndex = 68;
            this.txtURLgenerated.TextAling = System.Windows.Forms.HorizontalAlignment.Left;
            this.txtURLgenerated.useResolution = false;
            this.txtURLgenerated.Value = "http://";
            this.txtURLgenerated.OnTextChangedLORVATRO += new LORVATRO.UI.EPOtextbox.OnTextChangedLORVATROEventHandler(this.txtURLgenerated_OnTextChangedLORVATRO);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.comJSONStrip);
            this.groupBox1.Controls.Add(this.comJSONFormat);
            this.groupBox1.Controls.Add(this.lblJSONStrip);
            this.groupBox1.Controls.Add(this.lblJSONFormat);
            this.groupBox1.Controls.Add(this.radioJSONP);
            this.groupBox1.Controls.Add(this.radioWSDL);
            this.groupBox1.Controls.Add(this.radioJSON);
            this.groupBox1.Controls.Add(this.checkBoxXSD);
            this.groupBox1.Location = new System.Drawing.Point(3, 240);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(723, 90);
            this.groupBox1.TabIndex = 67;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Output";
            // 
            // comJSONStrip
            // 
            this.comJSONStrip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comJSONStrip.Enabled = false;
            this.comJSONStrip.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comJSONStrip.FormattingEnabled = true;
            this.comJSONStrip.Items.AddRange(new object[] {
            "0",
            "1"});
            this.comJSONStrip.Location = new System.Drawing.Point(438, 57);
            this.comJSONStrip.Name = "comJSONStrip";
            this.comJSONStrip.Size = new System.Drawing.Size(48, 21);
            this.comJSONStrip.TabIndex = 71;
            this.comJSONStrip.SelectedIndexChanged += new System.EventHandler(this.comJSONStrip_SelectedIndexChanged);
            // 
            // comJSONFormat
            // 
            this.comJSONFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comJSONFormat.Enabled = false;
            this.comJSONFormat.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.comJSONFormat.FormattingEnabled = true;
            this.comJSONFormat.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            ""});
            this.comJSONFormat.Location = new System.Drawing.Point(299, 57);
            this.comJSONFormat.Name = "comJSONFormat";
            this.comJSONFormat.Size = new System.Drawing.Size(53, 21);
            this.comJSONFormat.TabIndex = 70;
            this.comJSONFormat.SelectedIndexChanged += new System.EventHandler(this.comJSONFormat_SelectedIndexChanged);
            // 
            // lblJSONStrip
            // 
            this.lblJSONStrip.AutoSize = true;
            this.lblJSONStrip.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.lblJSONStrip.Location = new System.Drawing.Point(376, 60);
            this.lblJSONStrip.Name = "lblJSONStrip";
            this.lblJSONStrip.Size = new System.Drawing.Size(59, 13);
            this.lblJSONStrip.TabIndex = 69;
            this.lblJSONStrip.Text = "JSON Strip";
            this.lblJSONStrip.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.lblJSONStrip.useResolution = false;
            // 
            // lblJSONFormat
            // 
            this.lblJSONFormat.AutoSize = true;
            this.lblJSONFormat.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.lblJSONFormat.Location = new System.Drawing.Point(224, 60);
            this.lblJSONFormat.Name = "lblJSONFormat";
            this.lblJSONFormat.Size = new System.Drawing.Size(70, 13);
            this.lblJSONFormat.TabIndex = 68;
            this.lblJSONFormat.Text = "JSON Format";
            this.lblJSONFormat.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.lblJSONFormat.useResolution = false;
            // 
            // radioJSONP
            // 
            this.radioJSONP.AutoSize = true;
            this.radioJSONP.Location = new System.Drawing.Point(234, 28);
            this.radioJSONP.Name = "radioJSONP";
            this.radioJSONP.Size = new System.Drawing.Size(60, 17);
            this.radioJSONP.TabIndex = 67;
            this.radioJSONP.Text = "JSONP";
            this.radioJSONP.UseVisualStyleBackColor = true;
            this.radioJSONP.CheckedChanged += new System.EventHandler(this.radioJSONP_CheckedChanged);
            // 
            // radioWSDL
            // 
            this.radioWSDL.AutoSize = true;
            this.radioWSDL.Checked = true;
            this.radioWSDL.Location = new System.Drawing.Point(46, 28);
            this.radioWSDL.Name = "radioWSDL";
            this.radioWSDL.Size = new System.Drawing.Size(57, 17);
            this.radioWSDL.TabIndex = 65;
            this.radioWSDL.TabStop = true;
            this.radioWSDL.Text = "WSDL";
            this.radioWSDL.UseVisualStyleBackColor = true;
            this.radioWSDL.CheckedChanged += new System.EventHandler(this.radioWSDL_CheckedChanged);
            // 
            // radioJSON
            // 
            this.radioJSON.AutoSize = true;
            this.radioJSON.Location = new System.Drawing.Point(144, 28);
            this.radioJSON.Name = "radioJSON";
            this.radioJSON.Size = new System.Drawing.Size(53, 17);
            this.radioJSON.TabIndex = 66;
            this.radioJSON.Text = "JSON";
            this.radioJSON.UseVisualStyleBackColor = true;
            this.radioJSON.CheckedChanged += new System.EventHandler(this.radioJSON_CheckedChanged);
            // 
            // checkBoxXSD
            // 
            this.checkBoxXSD.AutoSize = true;
            this.checkBoxXSD.Location = new System.Drawing.Point(46, 59);
            this.checkBoxXSD.Name = "checkBoxXSD";
            this.checkBoxXSD.Size = new System.Drawing.Size(165, 17);
            this.checkBoxXSD.TabIndex = 62;
            this.checkBoxXSD.Text = "Create External XSD Schema";
            this.checkBoxXSD.UseVisualStyleBackColor = true;
            this.checkBoxXSD.CheckedChanged += new System.EventHandler(this.checkBoxXSD_CheckedChanged);
            // 
            // listViewEXC
            // 
            this.listViewEXC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.listViewEXC.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.listViewEXC.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.FM,
            this.Note});
            this.listViewEXC.FullRowSelect = true;
            this.listViewEXC.GridLines = true;
            this.listViewEXC.HideSelection = false;
            this.listViewEXC.Location = new System.Drawing.Point(3, 31);
            this.listViewEXC.MultiSelect = false;
            this.listViewEXC.Name = "listViewEXC";
            this.listViewEXC.Size = new System.Drawing.Size(723, 162);
            this.listViewEXC.TabIndex = 64;
            this.listViewEXC.UseCompatibleStateImageBehavior = false;
            this.listViewEXC.View = System.Windows.Forms.View.Details;
            this.listViewEXC.SelectedIndexChanged += new System.EventHandler(this.listViewEXC_SelectedIndexChanged_1);
            this.listViewEXC.DoubleClick += new System.EventHandler(this.listViewEXC_DoubleClick);
            this.listViewEXC.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.listViewEXC_KeyPress);
            this.listViewEXC.KeyUp += new System.Windows.Forms.KeyEventHandler(this.listViewEXC_KeyUp);
            // 
            // FM
            // 
            this.FM.Text = "FM";
            this.FM.Width = 297;
            // 
            // Note
            // 
            this.Note.Text = "Note";
            this.Note.Width = 344;
            // 
            // epObutton3
            // 
            this.epObutton3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.epObutton3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epObutton3.Caption = "<< Previous";
            this.epObutton3.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.epObutton3.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.epObutton3.Cursor = System.Windows.Forms.Cursors.Default;
            this.epObutton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.epObutton3.Image = null;
            this.epObutton3.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton3.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton3.Info = null;
            this.epObutton3.Location = new System.Drawing.Point(572, 333);
            this.epObutton3.Name = "epObutton3";
            this.epObutton3.Ratio = 25;
            this.epObutton3.RectangleTextBox = false;
            this.epObutton3.Size = new System.Drawing.Size(83, 23);
            this.epObutton3.TabIndex = 61;
            this.epObutton3.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton3.ToolTipText = null;
            this.epObutton3.UseBackColorSame = false;
            this.epObutton3.UseRectangle = true;
            this.epObutton3.useResolution = false;
            this.epObutton3.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.epObutton3_myClick);
            // 
            // epObutton4
            // 
            this.epObutton4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.epObutton4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epObutton4.Caption = "Cancel";
            this.epObutton4.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.epObutton4.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.epObutton4.Cursor = System.Windows.Forms.Cursors.Default;
            this.epObutton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.epObutton4.Image = null;
            this.epObutton4.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton4.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton4.Info = null;
            this.epObutton4.Location = new System.Drawing.Point(506, 333);
            this.epObutton4.Name = "epObutton4";
            this.epObutton4.Ratio = 25;
            this.epObutton4.RectangleTextBox = false;
            this.epObutton4.Size = new System.Drawing.Size(60, 23);
            this.epObutton4.TabIndex = 60;
            this.epObutton4.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.epObutton4.ToolTipText = null;
            this.epObutton4.UseBackColorSame = false;
            this.epObutton4.UseRectangle = true;
            this.epObutton4.useResolution = false;
            this.epObutton4.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.epObutton4_myClick);
            // 
            // btnFinish
            // 
            this.btnFinish.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnFinish.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.btnFinish.Caption = "Finish";
            this.btnFinish.Color = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnFinish.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234);
            this.btnFinish.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnFinish.Enabled = false;
            this.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnFinish.Image = null;
            this.btnFinish.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnFinish.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnFinish.Info = null;
            this.btnFinish.Location = new System.Drawing.Point(661, 333);
            this.btnFinish.Name = "btnFinish";
            this.btnFinish.Ratio = 25;
            this.btnFinish.RectangleTextBox = false;
            this.btnFinish.Size = new System.Drawing.Size(60, 23);
            this.btnFinish.TabIndex = 59;
            this.btnFinish.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnFinish.ToolTipText = null;
            this.btnFinish.UseBackColorSame = false;
            this.btnFinish.UseRectangle = true;
            this.btnFinish.useResolution = false;
            this.btnFinish.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnFinish_myClick);
            // 
            // epOlabel11
            // 
            this.epOlabel11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(203)))), ((int)(((byte)(219)))), ((int)(((byte)(234)))));
            this.epOlabel11.Color = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(215)))), ((int)(((byte)(215)))));
            this.epOlabel11.Font = new System.Drawing.Font("Microsoft Sans Serif", 14F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.epOlabel11.Location = new System.Drawing.Point(9, 8);
            this.epOlabel11.Name = "epOlabel11";
            this.epOlabel11.Size = new System.Drawing.Size(290, 20);
            this.epOlabel11.TabIndex = 47;
            this.epOlabel11.Text = "SAP Module Function List";
            this.epOlabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.epOlabel11.useResolution = false;
            // 
            // frmEXC
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Caption = "LORVATRO Connector";
            this.ClientSize = new System.Drawing.Size(750, 425);
            this.Controls.Add(this.lorvatroTabControlEXC);
            this.Controls.Add(this.lblURL);
            this.Name = "frmEXC";
            this.Ratio = 5;
            this.Text = "LORVATRO Connector";
            this.TopMost = true;
            this.Load += new System.EventHandler(this.frmEXC_Load);
            this.Controls.SetChildIndex(this.lblURL, 0);
            this.Controls.SetChildIndex(this.lorvatroTabControlEXC, 0);
            this.lorvatroTabControlEXC.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.tabPage2.ResumeLayout(false);
            this.tabPage3.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        public string EXCResponse;
        public string URL;
        public string User;
        public string Password;
        public string SoapAction;
        public string Timeout;
        public string SAP_Language;
        public string SAP_Client;
        public bool UseXSD;
        private bool bLoad = true;
        public enum EnmResponseType
        {
            WSDL,
            JSON,
            JSONP
        }
        public EnmResponseType responseType;

        public frmEXC()
        {
            InitializeComponent();
            responseType = EnmResponseType.WSDL;

        }

        private void frmEXC_Load(object sender, EventArgs e)
        {
            int iPos = URL.IndexOf("?ifwsdl");
            if (iPos > -1)
            {
                URL = URL.Substring(0, iPos);
            }


            txtURL.Caption = URL;
            txtLogin.Caption = User;
            txtPassword.Caption = Password;
            txtTimeout.Caption = Timeout;
            txtSAPLanguage.Caption = SAP_Language;
            txtSAPClient.Caption = SAP_Client;

            comJSONFormat.SelectedIndex = 3;
            comJSONStrip.SelectedIndex = 0;

            txtFilter.Caption = LORVATRO.config.options.returnValue("savetxtFilter", Var.SharedVariables.WorkingDirectory);

            if (txtFilter.Caption.Length < 1)
            {
                txtFilter.Caption = "BAPI_USER_%";
            }
            bLoad = false;
        }
 

        private void btnCancel_myClick(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btnNext_myClick(object sender, EventArgs e)
        {
            this.Close();
        }

        private void epObutton4_myClick(object sender, EventArgs e)
        {
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }

        private void epObutton1_myClick(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btnNext_myClick_1(object sender, EventArgs e)
        {
              lorvatroTabControlEXC.SelectedTab = tabPage2;
        }

        private void btnPrevious_myClick(object sender, EventArgs e)
        {
            lorvatroTabControlEXC.SelectedTab = tabPage1;
        }
        void NextAction()
        {
            try
            {
                LORVATRO.config.options.saveValue("savetxtFilter", txtFilter.Caption, Var.SharedVariables.WorkingDirectory + "config\\options.xml");
            }
            catch
            {

            }

            if (txtFilter.Caption.Length < 4)
            {
                LORVATRO.UI.MessageBox.Show("Please enter minimum 4 characters for the filter!", LORVATRO.UI.msgboxLORVATRO.dlg.Error);

            }
            else
            {

                EXC e_EXC = new EXC();

                lorvatroTabControlEXC.SelectedTab = tabPage3;
                PrepareWSDL();
 
                int iTimeout;
                if (!int.TryParse(txtTimeout.Caption, out iTimeout))
                {
                    LORVATRO.UI.MessageBox.Show("Please enter a numeric timeout!", LORVATRO.UI.msgboxLORVATRO.dlg.Error);
                    return;
                }

                string strBody = e_EXC.GenerateRequestEXCFM(txtFilter.Caption, txtURL.Caption, txtLogin.Caption, txtPassword.Caption, iTimeout, null, txtSAPClient.Caption, txtSAPLanguage.Caption, txtSoapAction.Caption);

                if ((strBody.ToUpper().IndexOf("<SOAP:FAULT>") > -1) || (strBody.StartsWith("<html>")))
                {
                    frmMessage frmMsg = new frmMessage();
                    frmMsg.pType = frmMessage.eType.html;
                    frmMsg.Info = strBody;
                    frmMsg.ShowDialog();
                }
                else
                    if (strBody.ToUpper().IndexOf("<?XML") != -1)
                    {
                        frmMessage frmMsg = new frmMessage();
                        frmMsg.pType = frmMessage.eType.xml;
                        frmMsg.Info = strBody;
                        frmMsg.ShowDialog();
                    }
                    else
                    {
                        LoadListBox(strBody);
                    }
            }
        }

        private void btnNext2_myClick(object sender, EventArgs e)
        {
            NextAction();
        }

        private void LoadListBox(string strResponse)
        {
            listViewEXC.Items.Clear();
  
            try
            {
                string strTemp;
                System.Xml.XmlDocument retDoc = new System.Xml.XmlDocument();
                retDoc.XmlResolver = null;

                retDoc.LoadXml(strResponse);

                if (retDoc.LastChild.FirstChild.FirstChild.FirstChild.LocalName == "EXPORT")
                {

                    for (int i = 0; i <= (retDoc.LastChild.FirstChild.FirstChild.FirstChild.FirstChild.ChildNodes.Count - 1); i++)
                    {

                        if (retDoc.LastChild.FirstChild.FirstChild.FirstChild.FirstChild.ChildNodes[i].FirstChild.LocalName == "FUNCNAME")
                        {

                            strTemp = retDoc.LastChild.FirstChild.FirstChild.FirstChild.FirstChild.ChildNodes[i].FirstChild.InnerXml;
 
                            System.Windows.Forms.ListViewItem o_Item = new System.Windows.Forms.ListViewItem(strTemp);
                            System.Windows.Forms.ListViewItem.ListViewSubItem o_SubItem = new System.Windows.Forms.ListViewItem.ListViewSubItem(o_Item, retDoc.LastChild.FirstChild.FirstChild.FirstChild.FirstChild.ChildNodes[i].LastChild.InnerXml);
                            o_Item.SubItems.Add(o_SubItem);
                            listViewEXC.Items.Add(o_Item);
                        }

                    }

                }

 

            }
            catch
            {
                 
            }
        }

        private void PrepareURI()
        {
            if (radioWSDL.Checked)
            {
                PrepareWSDL();

            }
            else
                if (radioJSON.Checked)
                {
                    PrepareJSON();

                }
                else
                    if (radioJSONP.Checked)
                    {
                        PrepareJSONP();
                    }

        }
        private void CreateOutput()
        {
            btnFinish.Cursor = Cursors.WaitCursor;

            if (radioWSDL.Checked)
            {
                CreateWSDL();

            }
            else
                if (radioJSON.Checked)
                {
                    CreateJSON();

                }
                else
                    if (radioJSONP.Checked)
                    {
                        CreateJSONP();
                    }

            btnFinish.Cursor = Cursors.Default;
        }
        private void btnFinish_myClick(object sender, EventArgs e)
        {
            try
            {
                CreateOutput();
            }
            catch
            {

            }
        }

        private void PrepareJSON()
        {
            responseType = EnmResponseType.JSON;

            if (listViewEXC.SelectedItems.Count > 0)
            {
                txtURLgenerated.Caption = BuildURI(txtURL.Caption, listViewEXC.SelectedItems[0].Text);
            }
            else
            {
                txtURLgenerated.Caption = BuildURI(txtURL.Caption, "dummy");
         
            }
        }

        private string BuildURI(string xURL, string operation)
        {
                URL = xURL.Replace("xmlhandler","jsonhandler");
                URL = URL.Replace("EPOFM","EPOFMJSON");

                URL = URL + "?ifjson&operation=" + operation;
 
                URL = URL + "&json_format=" + comJSONFormat.SelectedItem.ToString();
                URL = URL + "&json_strip=" + comJSONStrip.SelectedItem.ToString();
 

            return URL;
        }

        private void CreateJSON()
        {
            try
            {
                if (txtURLgenerated.Caption.Length == 0)
                {
                    PrepareJSON();
                }

                responseType = EnmResponseType.JSON;

                if (listViewEXC.SelectedItems.Count > 0)
                {
                    string operation = listViewEXC.SelectedItems[0].Text;
                    closeJSON(operation);
                    this.Close();
                }
                else
                {
                    closeJSON("dummy");
                    this.Close();
                }
            }
            catch
            {

            }
        }

        private void closeJSON(string operation)
        {
            EXC e_EXC = new EXC();

            URL = txtURLgenerated.Caption;

            EXCResponse = e_EXC.GenerateRequestEXCFMSimple(URL, txtLogin.Caption, txtPassword.Caption, Convert.ToInt32(txtTimeout.Caption), null, txtSAPClient.Caption, txtSAPLanguage.Caption, operation);

            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            UseXSD = checkBoxXSD.Checked;

        }


        private void PrepareWSDL()
        {
            responseType = EnmResponseType.WSDL;

       

            if (listViewEXC.SelectedItems.Count > 0)
            {

                string operation = listViewEXC.SelectedItems[0].Text;



                URL = txtURL.Caption + "?ifwsdl&operation=" + operation;

                txtURLgenerated.Caption = URL;

            }
            else
            {
                txtURLgenerated.Caption = txtURL.Caption + "?ifwsdl&operation=dummy";
            }
        }

        private void CreateWSDL()
        {
            try
            {
                responseType = EnmResponseType.WSDL;

                if (txtURLgenerated.Caption.Length == 0)
                {
                    PrepareWSDL();
                }

                if (listViewEXC.SelectedItems.Count > 0)
                {

                    string operation = listViewEXC.SelectedItems[0].Text;
                    closeWSDL(operation);
                    this.Close();
                }
                else
                {
                    closeWSDL("dummy");
                    this.Close();
                }
            }
            catch
            {

            }
 
        }
 

        private void closeWSDL(string operation)
        {
            EXC e_EXC = new EXC();

            URL = txtURLgenerated.Caption;

            EXCResponse = e_EXC.GenerateRequestEXCFMSimple(URL, txtLogin.Caption, txtPassword.Caption, Convert.ToInt32(txtTimeout.Caption), null, txtSAPClient.Caption, txtSAPLanguage.Caption,operation);

            this.DialogResult = System.Windows.Forms.DialogResult.OK;

            UseXSD    = checkBoxXSD.Checked;

        }

        private void PrepareJSONP()
        {
            responseType = EnmResponseType.JSONP;

            if (listViewEXC.SelectedItems.Count > 0)
            {
                txtURLgenerated.Caption = BuildURIP(txtURL.Caption, listViewEXC.SelectedItems[0].Text);
            }
            else
            {
                txtURLgenerated.Caption = BuildURIP(txtURL.Caption, "dummy");

            }
        }

        private string BuildURIP(string xURL, string operation)
        {
            string strCallback ="";


            URL = txtURL.Caption.Replace("xmlhandler", "jsonphandler");
            URL = URL.Replace("EPOFM", "EPOFMJSONP");

            URL = URL + "?ifjson&operation=" + operation;

            URL = URL + "&json_format=" + comJSONFormat.SelectedItem.ToString();
            URL = URL + "&json_strip=" + comJSONStrip.SelectedItem.ToString();

            strCallback = LORVATRO.config.options.returnValue("savetxtJSONPCallback", Var.SharedVariables.WorkingDirectory);
            
            if (strCallback==null || strCallback.Length==0)
            {
                strCallback = "callback";
            }

            URL = URL + "&callback=" + strCallback;

            return URL;
        }

        private void CreateJSONP()
        {
            try
            {
                responseType = EnmResponseType.JSONP;

                if (txtURLgenerated.Caption.Length == 0)
                {
                    PrepareJSONP();
                }

                if (listViewEXC.SelectedItems.Count > 0)
                {
                    string operation = listViewEXC.SelectedItems[0].Text;

                    closeJSONP(operation);
                    this.Close();
                }
                else
                {
                    closeJSONP("dummy");
                    this.Close();
                }
            }
            catch
            {

            }

        }
        private void closeJSONP(string operation)
        {
            EXC e_EXC = new EXC();

            URL = txtURLgenerated.Caption;

            EXCResponse = e_EXC.GenerateRequestEXCFMSimple(URL, txtLogin.Caption, txtPassword.Caption, Convert.ToInt32(txtTimeout.Caption), null, txtSAPClient.Caption, txtSAPLanguage.Caption, operation);

            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            UseXSD = checkBoxXSD.Checked; 

        }


        private void epObutton3_myClick(object sender, EventArgs e)
        {
            lorvatroTabControlEXC.SelectedTab = tabPage2;
        }

        private void tabPage1_Click(object sender, EventArgs e)
        {

        }

        private void btnLoadLORVATROTestValues_myClick(object sender, EventArgs e)
        {

        }

        private void btnNext2_Load(object sender, EventArgs e)
        {

        }

        private void btnLoadLORVATROTestValues_Load(object sender, EventArgs e)
        {

        }

        private void btnCancel_myClick_1(object sender, EventArgs e)
        {
            this.Close();
        }

        private void lblInfo_Click(object sender, EventArgs e)
        {

        }

        private void button1_Click(object sender, EventArgs e)
        {
 

        }

        private void lblInfo_Click_1(object sender, EventArgs e)
        {

        }

        private void checkBoxXSD_CheckedChanged(object sender, EventArgs e)
        {
            listViewEXC.Focus();
        }

        private void radioJSON_CheckedChanged(object sender, EventArgs e)
        {
            PrepareJSON();
            if (radioJSON.Checked)
            {
                checkBoxXSD.Enabled = false;
            }
            else
            {
                checkBoxXSD.Enabled = true;
            }
        }

        private void radioJSONP_CheckedChanged(object sender, EventArgs e)
        {
            PrepareJSONP();
            if (radioJSONP.Checked)
            {
                checkBoxXSD.Enabled = false;
            }
            else
            {
                checkBoxXSD.Enabled = true;
            }
        }

        private void txtFilter_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                NextAction();
            }
        }

        private void txtURL_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                lorvatroTabControlEXC.SelectedTab = tabPage2;
            }
        }

        private void listViewEXC_SelectedIndexChanged(object sender, EventArgs e)
        {
            btnFinish.Enabled = true;
        }

        private void listViewEXC_SelectedIndexChanged_1(object sender, EventArgs e)
        {
            PrepareURI();

            btnFinish.Enabled = true;
        }

        private void listViewEXC_KeyPress(object sender, KeyPressEventArgs e)
        {
 
        }

        private void listViewEXC_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                CreateOutput();
            }
        }

        private void listViewEXC_DoubleClick(object sender, EventArgs e)
        {
            CreateOutput();
        }

        private void lorvatroTabControlEXC_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        private void radioWSDL_CheckedChanged(object sender, EventArgs e)
        {
            if (radioWSDL.Checked == false)
            {
                comJSONFormat .Enabled = true;
                comJSONStrip.Enabled = true;
            }
            else
            {
                comJSONFormat.Enabled = false;
                comJSONStrip.Enabled = false;
            }

            PrepareWSDL();


        }

        private void tabPage3_Click(object sender, EventArgs e)
        {

        }

        private void comJSONFormat_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (bLoad == false)
            {
                if (radioJSON.Checked == true)
                {
                    PrepareJSON();
                }
                else
                    if (radioJSONP.Checked == true)
                    {
                        PrepareJSONP();
                    }

            }
        }

        private void comJSONStrip_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (bLoad == false)
            {
                if (radioJSON.Checked == true)
                {
                    PrepareJSON();
                }
                else
                    if (radioJSONP.Checked == true)
                    {
                        PrepareJSONP();
                    }

            }
         } 

        private void txtURLgenerated_OnTextChangedLORVATRO(object sender, EventArgs e)
        {
            if (txtURLgenerated.Caption.Length > 0 && txtURLgenerated.Caption.IndexOf("dummy") == -1)
            {
                btnFinish.Enabled = true;
            }
            else
            {
                btnFinish.Enabled = false;
            }
        } 
    }
}
