/*
 * Window that shows the contents of a WSDL file in a source-view control. The file path is passed
 * to the constructor and stored, and the file is only read when the form's Load event fires. The
 * Close button closes the form.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using LORVATRO.UI;

namespace TelreDor
{
	/// <summary>
	/// Descripcion breve de frmWSDLView.
	/// </summary>
	public class frmWSDLView : LORVATRO.UI.frmUI
	{
		/// <summary>
		/// Path to the WSDL file to display. It may be null, in which case nothing is loaded.
		/// </summary>
		private string ptmpWSDLfile ;

		private System.Windows.Forms.Panel panel1;
		internal LORVATRO.UI.EPOlabel EpOlabel1;
		private LORVATRO.UI.LORVATROSourceControl rtxWSDLSource;
		internal LORVATRO.UI.EPObutton btnClose;

		/// <summary> 
		/// Variable del diseñador requerida.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public frmWSDLView(string tmpWSDLfile)
		{
			//
			// Necesario para admitir el Diseñador de Windows Forms
			//
			InitializeComponent();

			ptmpWSDLfile = tmpWSDLfile;
		}

		/// <summary> 
		/// Limpiar los recursos que se estén utilizando.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null) components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Código generado por el Diseñador de Windows Forms
		/// <summary>
		/// Método necesario para admitir el Diseñador. No se puede modificar
		/// el contenido del método con el editor de código.
		/// </summary>
		private void InitializeComponent()
		{
			this.panel1 = new System.Windows.Forms.Panel();
			this.EpOlabel1 = new LORVATRO.UI.EPOlabel();
			this.rtxWSDLSource = new LORVATRO.UI.LORVATROSourceControl();
			this.btnClose = new LORVATRO.UI.EPObutton();
			this.panel1.SuspendLayout ();
			this.SuspendLayout();
			// 
			// panel1
			// 
			this.panel1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right ;
			this.panel1.BackColor = System.Drawing.Color.FromArgb (255, 255, 192);
			this.panel1.Controls.Add (this.EpOlabel1);
			this.panel1.Location = new System.Drawing.Point (0, 21);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size (809, 40);
			this.panel1.TabIndex = 16;
			// 
			// EpOlabel1
			// 
			this.EpOlabel1.BackColor = System.Drawing.Color.FromArgb (255, 255, 192);
			this.EpOlabel1.Color = System.Drawing.Color.FromArgb (215, 215, 215);
			this.EpOlabel1.Font = new System.Drawing.Font ("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(238)));
			this.EpOlabel1.Location = new System.Drawing.Point (18, 8);
			this.EpOlabel1.Name = "EpOlabel1";
			this.EpOlabel1.Size = new System.Drawing.Size (280, 23);
			this.EpOlabel1.TabIndex = 7;
			this.EpOlabel1.Text = "WSDL Source";
			this.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.EpOlabel1.useResolution = false;
			// 
			// rtxWSDLSource
			// 
			this.rtxWSDLSource.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right ;
			this.rtxWSDLSource.Font = new System.Drawing.Font ("Arial", 8.25F);
			this.rtxWSDLSource.Location = new System.Drawing.Point (5, 66);
			this.rtxWSDLSource.Name = "rtxWSDLSource";
			this.rtxWSDLSource.Size = new System.Drawing.Size (797, 567);
			this.rtxWSDLSource.TabIndex = 17;
			// 
			// btnClose
			// 
			this.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right ;
			this.btnClose.BackColor = System.Drawing.Color.FromArgb (203, 219, 234);
			this.btnClose.Caption = "Close";
			this.btnClose.Color = System.Drawing.Color.FromArgb (203, 219, 234);
			this.btnClose.ColorBack = System.Drawing.Color.FromArgb (203, 219, 234);
			this.btnClose.Cursor = System.Windows.Forms.Cursors.Default;
			this.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.btnClose.Image = null;
			this.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter;
			this.btnClose.Info = null;
			this.btnClose.Location = new System.Drawing.Point (737, 640);
			this.btnClose.Name = "btnClose";
			this.btnClose.Ratio = 25;
			this.btnClose.RectangleTextBox = false;
			this.btnClose.Size = new System.Drawing.Size (60, 23);
			this.btnClose.TabIndex = 18;
			this.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter;
			this.btnClose.UseBackColorSame = false;
			this.btnClose.UseRectangle = true;
			this.btnClose.useResolution = false;
			this.btnClose.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler (this.btnClose_myClick);
			// 
			// frmWSDLView
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Caption = "View WSDL";
			this.ClientSize = new System.Drawing.Size(809, 668);
			this.Controls.Add (this.rtxWSDLSource);
			this.Controls.Add (this.btnClose);
			this.Controls.Add (this.panel1);
			this.Name = "frmWSDLView";
			this.Ratio = 3;
			this.Text = "View WSDL";
			this.Load += new System.EventHandler (this.frmWSDLView_Load);
			this.Controls.SetChildIndex (this.panel1, 0);
			this.Controls.SetChildIndex (this.btnClose, 0);
			this.Controls.SetChildIndex (this.rtxWSDLSource, 0);
			this.panel1.ResumeLayout (false);
			this.ResumeLayout (false);
		}
		#endregion
		

		private void btnClose_myClick (object sender, System.EventArgs e)
		{
			this.Close ();
		}

		private void frmWSDLView_Load (object sender, System.EventArgs e)
		{
			// Only the null case is checked here; an empty or missing path goes straight to the
			// control's loader.
			if (ptmpWSDLfile != null)
			{
				rtxWSDLSource.LoadSTREAM1(ptmpWSDLfile);
			}
		}

	}
}
