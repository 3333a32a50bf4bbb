/*
 * Generates a WSDL once, when the dialog loads, from a request message, a response message, a
 * target address and a SOAP action, and shows the operation, namespace, address and action it
 * found. The CreateWSDL instance keeps the operation name and namespace after Create. The OK
 * handler copies those and the WSDL text into SharedVariables before closing with DialogResult.OK.
 * If generation throws, the message is shown in their place and OK is disabled.
 */
using System;
using System.Windows.Forms;
using LORVATRO.UI;

namespace TelreDor
{
	/// <summary>
	/// Create WSDL: builds the WSDL of a request and a response message and shows its operation,
	/// namespace, address and SOAP action. OK fills SharedVariables ResultWSDL, OperationName and
	/// OperationNamespace; bCheckboxCreateXSD tells whether the XSDs are to be split out.
	/// </summary>
	public class frmWSDLCreate : LORVATRO.UI.frmUI
	{
		private Uri pUri;
		private string pRequest;
		private string pResponse;
		private string pSoapAction;
		private string pWSDL;
		private CreateWSDL pCreate = new CreateWSDL();

		internal System.Windows.Forms.Label lblOperation;
		internal System.Windows.Forms.CheckBox chkCreateXSD;
		internal LORVATRO.UI.EPObutton btnOK;
		internal LORVATRO.UI.EPObutton btnCancel;

		private System.ComponentModel.IContainer components = null;

		public frmWSDLCreate(Uri TargetUri, string Request, string Response, string SoapAction)
		{
			InitializeComponent();
			pUri = TargetUri;
			pRequest = Request;
			pResponse = Response;
			pSoapAction = SoapAction;
		}

		public bool bCheckboxCreateXSD
		{
			// The caller reads this after the dialog closes; the dialog itself does not read the
			// checkbox.
			get { return chkCreateXSD.Checked; }
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null) components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.lblOperation = new System.Windows.Forms.Label();
			this.chkCreateXSD = new System.Windows.Forms.CheckBox();
			this.btnOK = new LORVATRO.UI.EPObutton();
			this.btnCancel = new LORVATRO.UI.EPObutton();
			this.SuspendLayout();
			// 
			// lblOperation
			// 
			this.lblOperation.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.lblOperation.BackColor = System.Drawing.Color.Transparent;
			this.lblOperation.Location = new System.Drawing.Point(12, 32);
			this.lblOperation.Name = "lblOperation";
			this.lblOperation.Size = new System.Drawing.Size(470, 110);
			// 
			// chkCreateXSD
			// 
			this.chkCreateXSD.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.chkCreateXSD.BackColor = System.Drawing.Color.Transparent;
			this.chkCreateXSD.Location = new System.Drawing.Point(12, 150);
			this.chkCreateXSD.Name = "chkCreateXSD";
			this.chkCreateXSD.Size = new System.Drawing.Size(300, 20);
			this.chkCreateXSD.TabIndex = 0;
			this.chkCreateXSD.Text = "Create XSD (schemas in separate files)";
			this.chkCreateXSD.UseVisualStyleBackColor = false;
			// 
			// btnOK
			// 
			this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			this.btnOK.BackColor = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnOK.Caption = "OK";
			this.btnOK.Color = System.Drawing.Color.FromArgb(203, 219, 234);
			this.btnOK.ColorBack = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.btnOK.Location = new System.Drawing.Point(350, 180);
			this.btnOK.Name = "btnOK";
			this.btnOK.Ratio = 25;
			this.btnOK.Size = new System.Drawing.Size(62, 24);
			this.btnOK.TabIndex = 1;
			this.btnOK.UseRectangle = true;
			this.btnOK.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnOK_myClick);
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			this.btnCancel.BackColor = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnCancel.Caption = "Cancel";
			this.btnCancel.Color = System.Drawing.Color.FromArgb(203, 219, 234);
			this.btnCancel.ColorBack = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.btnCancel.Location = new System.Drawing.Point(420, 180);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Ratio = 25;
			this.btnCancel.Size = new System.Drawing.Size(62, 24);
			this.btnCancel.TabIndex = 2;
			this.btnCancel.UseRectangle = true;
			this.btnCancel.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnCancel_myClick);
			// 
			// frmWSDLCreate
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Caption = "Create WSDL";
			this.ClientSize = new System.Drawing.Size(494, 214);
			this.Controls.Add(this.lblOperation);
			this.Controls.Add(this.chkCreateXSD);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.btnCancel);
			this.Name = "frmWSDLCreate";
			this.Ratio = 3;
			this.Text = "Create WSDL";
			this.Load += new System.EventHandler(this.frmWSDLCreate_Load);
			this.ResumeLayout(false);
		}
		#endregion

		private void frmWSDLCreate_Load(object sender, System.EventArgs e)
		{
			try
			{
				pWSDL = pCreate.Create(pUri, pRequest, pResponse, pSoapAction, false);
				// A message without namespace gives empty tns declarations, which XML does not
				// allow; they are left out.
				pWSDL = pWSDL.Replace("xmlns:tns=\"\"", "").Replace("targetNamespace=\"\"", "");
				lblOperation.Text = "Operation: " + pCreate.OperationName + "\n" +
					"Namespace: " + pCreate.OperationNamespace + "\n" +
					"Address: " + (pUri == null ? "" : pUri.ToString()) + "\n" +
					"SOAPAction: " + pSoapAction;
			}
			catch (Exception ex)
			{
				// Clearing the WSDL and disabling OK means a failed generation can never be copied
				// into SharedVariables.
				pWSDL = null;
				lblOperation.Text = "The WSDL cannot be created from this request and response: " + ex.Message;
				btnOK.Enabled = false;
			}
		}

		private void btnOK_myClick(object sender, System.EventArgs e)
		{
			SharedVariables.ResultWSDL = pWSDL;
			SharedVariables.OperationName = pCreate.OperationName;
			SharedVariables.OperationNamespace = pCreate.OperationNamespace;
			this.DialogResult = DialogResult.OK;
			this.Close();
		}

		private void btnCancel_myClick(object sender, System.EventArgs e)
		{
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}
	}
}
