/*
 * Loads a WSDL from a local file or a URL, shows its services, ports and operations as a tree, and
 * turns the chosen operation into SOAP request and response templates. LoadWSDL runs from Load
 * when the constructor got a location, from the Load button, or from the picker when a newly named
 * file exists. It rewrites schema locations, adds the imported schemas, and replaces pService and
 * the tree, or clears both on failure. OK climbs from the selection to an operation node.
 * SetOperation then reads the binding for style, body namespace, address and action, and
 * SoapTemplate builds each envelope from the message's part nodes.
 */
using System;
using System.Collections;
using System.IO;
using System.Web.Services.Description;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Schema;
using LORVATRO.UI;
using Binding = System.Web.Services.Description.Binding;

namespace TelreDor
{
	/// <summary>
	/// Import WSDL: reads a WSDL from a file or a URL and shows its services, ports and
	/// operations. OK fills SharedVariables Request and Response (SOAP templates of the chosen
	/// operation), URL (the address of its port) and Action (its soapAction); Cancel sets Canceled.
	/// </summary>
	public class frmWSDLImport : LORVATRO.UI.frmUI
	{
		private string pFileName;
		private bool pFile;
		private string pLoaded;
		private ServiceDescription pService;

		private System.Windows.Forms.Label lblLocation;
		internal LORVATRO.UI.LORVATROFind findWSDL;
		internal LORVATRO.UI.EPObutton btnLoad;
		internal System.Windows.Forms.TreeView treeOperations;
		internal LORVATRO.UI.EPObutton btnOK;
		internal LORVATRO.UI.EPObutton btnCancel;

		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// fileName is a WSDL file (bFile) or the URL of a WSDL; an empty name lets the user
		/// choose one.
		/// </summary>
		public frmWSDLImport(string fileName, bool bFile)
		{
			InitializeComponent();
			pFileName = fileName;
			pFile = bFile;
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
			this.lblLocation = new System.Windows.Forms.Label();
			this.findWSDL = new LORVATRO.UI.LORVATROFind();
			this.btnLoad = new LORVATRO.UI.EPObutton();
			this.treeOperations = new System.Windows.Forms.TreeView();
			this.btnOK = new LORVATRO.UI.EPObutton();
			this.btnCancel = new LORVATRO.UI.EPObutton();
			this.SuspendLayout();
			// 
			// lblLocation
			// 
			this.lblLocation.BackColor = System.Drawing.Color.Transparent;
			this.lblLocation.Location = new System.Drawing.Point(12, 32);
			this.lblLocation.Name = "lblLocation";
			this.lblLocation.Size = new System.Drawing.Size(400, 18);
			this.lblLocation.Text = "WSDL file or URL:";
			// 
			// findWSDL
			// 
			this.findWSDL.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.findWSDL.BackColor = System.Drawing.Color.FromArgb(203, 219, 234);
			this.findWSDL.DefaultExt = "*.wsdl";
			this.findWSDL.Location = new System.Drawing.Point(12, 52);
			this.findWSDL.Name = "findWSDL";
			this.findWSDL.Size = new System.Drawing.Size(500, 20);
			this.findWSDL.TabIndex = 0;
			this.findWSDL.Type = LORVATRO.UI.LORVATROFind.eAction.OpenFile;
			this.findWSDL.myFileNameChanged += new LORVATRO.UI.LORVATROFind.myFileNameChangedEventHandler(this.findWSDL_myFileNameChanged);
			// 
			// btnLoad
			// 
			this.btnLoad.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.btnLoad.BackColor = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnLoad.Caption = "Load";
			this.btnLoad.Color = System.Drawing.Color.FromArgb(203, 219, 234);
			this.btnLoad.ColorBack = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.btnLoad.Location = new System.Drawing.Point(520, 50);
			this.btnLoad.Name = "btnLoad";
			this.btnLoad.Ratio = 25;
			this.btnLoad.Size = new System.Drawing.Size(62, 24);
			this.btnLoad.TabIndex = 1;
			this.btnLoad.UseRectangle = true;
			this.btnLoad.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnLoad_myClick);
			// 
			// treeOperations
			// 
			this.treeOperations.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.treeOperations.HideSelection = false;
			this.treeOperations.Location = new System.Drawing.Point(12, 82);
			this.treeOperations.Name = "treeOperations";
			this.treeOperations.Size = new System.Drawing.Size(570, 330);
			this.treeOperations.TabIndex = 2;
			// 
			// btnOK
			// 
			this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			this.btnOK.BackColor = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnOK.Caption = "OK";
			this.btnOK.Color = System.Drawing.Color.FromArgb(203, 219, 234);
			this.btnOK.ColorBack = System.Drawing.Color.FromArgb(215, 215, 215);
			this.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.btnOK.Location = new System.Drawing.Point(450, 422);
			this.btnOK.Name = "btnOK";
			this.btnOK.Ratio = 25;
			this.btnOK.Size = new System.Drawing.Size(62, 24);
			this.btnOK.TabIndex = 3;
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
			this.btnCancel.Location = new System.Drawing.Point(520, 422);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Ratio = 25;
			this.btnCancel.Size = new System.Drawing.Size(62, 24);
			this.btnCancel.TabIndex = 4;
			this.btnCancel.UseRectangle = true;
			this.btnCancel.myClick += new LORVATRO.UI.EPObutton.myClickEventHandler(this.btnCancel_myClick);
			// 
			// frmWSDLImport
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Caption = "Import WSDL";
			this.ClientSize = new System.Drawing.Size(594, 456);
			this.Controls.Add(this.lblLocation);
			this.Controls.Add(this.findWSDL);
			this.Controls.Add(this.btnLoad);
			this.Controls.Add(this.treeOperations);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.btnCancel);
			this.Name = "frmWSDLImport";
			this.Ratio = 3;
			this.Text = "Import WSDL";
			this.Load += new System.EventHandler(this.frmWSDLImport_Load);
			this.ResumeLayout(false);
		}
		#endregion

		private void frmWSDLImport_Load(object sender, System.EventArgs e)
		{
			if (pFileName != null && pFileName.Length > 0)
			{
				// pLoaded is set before FileName is assigned, so if that assignment raises
				// myFileNameChanged, the handler sees the same location and does not load it
				// again.
				pLoaded = pFileName;
				findWSDL.FileName = pFileName;
				LoadWSDL(pFileName);
			}
		}

		private void btnLoad_myClick(object sender, System.EventArgs e)
		{
			LoadWSDL(findWSDL.FileName.Trim());
		}

		// A file chosen with the browse button (or typed) is read as soon as it exists.
		private void findWSDL_myFileNameChanged(object sender, System.EventArgs e)
		{
			string location = findWSDL.FileName.Trim();
			// A location that was just loaded is not read twice; a name that is not an existing
			// file waits for the Load button.
			if (location != pLoaded && File.Exists(location)) LoadWSDL(location);
		}

		private void btnOK_myClick(object sender, System.EventArgs e)
		{
			TreeNode operation = treeOperations.SelectedNode;
			// Services, ports and operations are levels 1, 2 and 3 of the tree; a node below an
			// operation stands for it.
			while (operation != null && operation.Level > 3) operation = operation.Parent;
			// pService is null after a failed load, and a service or port node (level 1 or 2) is
			// rejected rather than used.
			if (pService == null || operation == null || operation.Level != 3)
			{
				LORVATRO.UI.MessageBox.Show("Please select an operation.", msgboxLORVATRO.dlg.exclamation);
				return;
			}
			try
			{
				SetOperation(operation);
			}
			catch (Exception ex)
			{
				LORVATRO.UI.MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.err);
				return;
			}
			SharedVariables.Canceled = false;
			this.DialogResult = DialogResult.OK;
			this.Close();
		}

		private void btnCancel_myClick(object sender, System.EventArgs e)
		{
			SharedVariables.Canceled = true;
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}

		/// <summary>
		/// Reads the WSDL at location (a URL when it starts with http:// or https://, or when the
		/// dialog was opened on a URL and no such file exists) with the schemas it imports, and
		/// shows its tree with the first operation selected.
		/// </summary>
		private void LoadWSDL(string location)
		{
			try
			{
				pLoaded = location;
				bool isUrl = location.StartsWith("http://") || location.StartsWith("https://") || (!pFile && !File.Exists(location));
				XmlDocument doc = new XmlDocument();
				doc.XmlResolver = null;
				if (isUrl)
				{
					ZensaLin.HTTP http = new ZensaLin.HTTP();
					doc.LoadXml(http.GetData(location, "", "", 10, null, "GET", null, true, null, false, "", "", ""));
					// Relative schema locations are taken relative to the WSDL's URL.
					Uri baseUri = new Uri(location.IndexOf("://") == -1 ? "http://" + location : location);
					foreach (XmlAttribute a in doc.SelectNodes("//@schemaLocation"))
						a.Value = new Uri(baseUri, a.Value).ToString();
				}
				else
					doc.Load(location);

				ArrayList imports = new ArrayList();
				// Location and imports are passed by reference; the entries left in imports are
				// read as cImportObject, and each Content is parsed as a schema below.
				new WSDLUpdate().LoopSchemaLocationElements(doc, ref location, ref imports);

				ServiceDescription service = ServiceDescription.Read(new XmlNodeReader(doc));
				foreach (cImportObject o in imports)
					service.Types.Schemas.Add(XmlSchema.Read(new StringReader(o.Content), null));

				WSDLParser parser = new WSDLParser(service);
				pService = service;
				treeOperations.Nodes.Clear();
				treeOperations.Nodes.Add(parser.ServiceNode);
				// Each service is expanded. Only the first port that holds operations gets its
				// first operation selected, because later ports find SelectedNode already set.
				foreach (TreeNode s in parser.ServiceNode.Nodes)
				{
					s.Expand();
					foreach (TreeNode p in s.Nodes)
						if (p.Nodes.Count > 0 && treeOperations.SelectedNode == null) treeOperations.SelectedNode = p.Nodes[0];
				}
			}
			catch (Exception ex)
			{
				pService = null;
				treeOperations.Nodes.Clear();
				LORVATRO.UI.MessageBox.Show("The WSDL cannot be read from " + location + ": " + ex.Message, msgboxLORVATRO.dlg.err);
			}
		}

		/// <summary>
		/// Fills SharedVariables from an operation node (level 3: service, port, operation).
		/// </summary>
		private void SetOperation(TreeNode operation)
		{
			string operationName = operation.Text;
			// Node texts serve as lookup names: the grandparent's text selects the service and the
			// parent's text the port.
			Port port = pService.Services[operation.Parent.Parent.Text].Ports[operation.Parent.Text];
			Binding binding = pService.Bindings[port.Binding.Name];

			OperationBinding obin = null;
			foreach (OperationBinding b in binding.Operations)
				if (b.Name == operationName) { obin = b; break; }

			SoapBinding soapBinding = (SoapBinding)binding.Extensions.Find(typeof(SoapBinding));
			SoapOperationBinding soapOperation = (SoapOperationBinding)obin.Extensions.Find(typeof(SoapOperationBinding));
			// The operation's style wins unless it is Default; the binding's style comes next,
			// then Document. Example: binding rpc with operation Default gives Rpc.
			SoapBindingStyle style = soapOperation != null && soapOperation.Style != SoapBindingStyle.Default ? soapOperation.Style
				: (soapBinding != null ? soapBinding.Style : SoapBindingStyle.Document);
			bool rpc = style == SoapBindingStyle.Rpc;

			TreeNode input = null, output = null;
			// The message nodes are found by text prefix; if one is missing it stays null, and
			// SoapTemplate returns "" for it.
			foreach (TreeNode n in operation.Nodes)
			{
				if (n.Text.StartsWith("Input: ")) input = n;
				if (n.Text.StartsWith("Output: ")) output = n;
			}

			SoapAddressBinding address = (SoapAddressBinding)port.Extensions.Find(typeof(SoapAddressBinding));

			SharedVariables.Request = SoapTemplate(input, rpc, operationName, BodyNamespace(obin.Input));
			// Example: GetQuote gets the wrapper GetQuoteResponse, which is used only in rpc
			// style.
			SharedVariables.Response = SoapTemplate(output, rpc, operationName + "Response", BodyNamespace(obin.Output));
			SharedVariables.URL = address != null ? address.Location : "";
			SharedVariables.Action = soapOperation != null && soapOperation.SoapAction != null ? soapOperation.SoapAction : "";
		}

		private static string BodyNamespace(MessageBinding binding)
		{
			if (binding == null) return "";
			SoapBodyBinding body = (SoapBodyBinding)binding.Extensions.Find(typeof(SoapBodyBinding));
			return body != null && body.Namespace != null ? body.Namespace : "";
		}

		/// <summary>
		/// The SOAP envelope of a message node of WSDLParser (its part nodes, and a "Header"
		/// node with the header parts); in rpc style the parts are wrapped in an element named
		/// wrapperName in namespace ns.
		/// </summary>
		private static string SoapTemplate(TreeNode message, bool rpc, string wrapperName, string ns)
		{
			if (message == null) return "";
			string body = "";
			string header = "";
			foreach (TreeNode part in message.Nodes)
			{
				// Both the text and the image index must match; a part that is merely named
				// "Header" goes into the body.
				if (part.Text == "Header" && part.ImageIndex == 10)
				{
					foreach (TreeNode headerPart in part.Nodes) header += PartSample(headerPart);
				}
				else
					body += PartSample(part);
			}
			// The namespace is escaped because it is placed in an attribute value.
			if (rpc) body = "<m:" + wrapperName + " xmlns:m=\"" + System.Security.SecurityElement.Escape(ns) + "\">" + body + "</m:" + wrapperName + ">";
			return WSDLParser.SoapEnvelopeBody(body, header);
		}

		// A part typed with a built-in type holds its type name in the tag; other parts hold the
		// translated element or type as children.
		private static string PartSample(TreeNode part)
		{
			if (part.Nodes.Count == 0 && part.Tag is string)
				return "<" + part.Text + ">" + part.Tag + "</" + part.Text + ">";
			string sample = "";
			foreach (TreeNode node in part.Nodes)
			{
				string xml = XMLGenerator.GetXmlSample(node);
				// The XML declaration is cut off so that the samples can be joined inside one
				// body; e.g. "<?xml version='1.0'?> <a/>" becomes "<a/>".
				int declarationEnd = xml.IndexOf("?>");
				sample += declarationEnd == -1 ? xml : xml.Substring(declarationEnd + 2).Trim();
			}
			return sample;
		}
	}
}
