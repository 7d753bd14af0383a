namespace SchemaValidator
{
	using System;
	using System.Drawing;
	using System.Collections;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Xml;
	using System.Xml.Schema;

	/// <summary>
	/// This is a sample Windows Forms application.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button btnChooseSchema;
		private System.Windows.Forms.Label lblSchemaFilePath;
		private System.Windows.Forms.Button btnValidate;
		private System.Windows.Forms.OpenFileDialog openXSDFile;
		private System.Windows.Forms.OpenFileDialog openXMLFile;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		private XmlSchemaCollection schemaToValidateAgainst = new XmlSchemaCollection();
		private ArrayList errors = new ArrayList();

		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.btnChooseSchema = new System.Windows.Forms.Button();
			this.lblSchemaFilePath = new System.Windows.Forms.Label();
			this.btnValidate = new System.Windows.Forms.Button();
			this.openXSDFile = new System.Windows.Forms.OpenFileDialog();
			this.openXMLFile = new System.Windows.Forms.OpenFileDialog();
			this.SuspendLayout();
			// 
			// btnChooseSchema
			// 
			this.btnChooseSchema.Location = new System.Drawing.Point(16, 16);
			this.btnChooseSchema.Name = "btnChooseSchema";
			this.btnChooseSchema.Size = new System.Drawing.Size(248, 32);
			this.btnChooseSchema.TabIndex = 0;
			this.btnChooseSchema.Text = "Select a Schema to Validate Against";
			this.btnChooseSchema.Click += new System.EventHandler(this.btnChooseSchema_Click);
			// 
			// lblSchemaFilePath
			// 
			this.lblSchemaFilePath.Location = new System.Drawing.Point(8, 64);
			this.lblSchemaFilePath.Name = "lblSchemaFilePath";
			this.lblSchemaFilePath.Size = new System.Drawing.Size(272, 48);
			this.lblSchemaFilePath.TabIndex = 1;
			// 
			// btnValidate
			// 
			this.btnValidate.Enabled = false;
			this.btnValidate.Location = new System.Drawing.Point(24, 136);
			this.btnValidate.Name = "btnValidate";
			this.btnValidate.Size = new System.Drawing.Size(240, 32);
			this.btnValidate.TabIndex = 2;
			this.btnValidate.Text = "Validate an XML Document";
			this.btnValidate.Click += new System.EventHandler(this.btnValidate_Click);
			// 
			// openXSDFile
			// 
			this.openXSDFile.Filter = "XML Schema Files|*.xsd|All Files|*.*";
			// 
			// openXMLFile
			// 
			this.openXMLFile.Filter = "XML Files|*.xml|All file|*.*";
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(292, 173);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.btnValidate,
																		  this.lblSchemaFilePath,
																		  this.btnChooseSchema});
			this.Name = "Form1";
			this.Text = "XML Schema Validation";
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			Application.Run(new Form1());
		}

		/// <summary>
		/// Event handler for the "Select XSD Document" button
		/// </summary>
		private void btnChooseSchema_Click(object sender, System.EventArgs e)
		{
			if (openXSDFile.ShowDialog() == DialogResult.OK)
			{
				//use a validation event handler that throws an exception if there's an error with the XSD file
				ValidationEventHandler eventHandler = new ValidationEventHandler(validateXSDDocument);

				XmlTextReader schemaReader = new XmlTextReader(openXSDFile.FileName);
				schemaReader.XmlResolver = null;

				try
				{
					schemaToValidateAgainst.Add(XmlSchema.Read(schemaReader,eventHandler));
				}
				catch (Exception ex)
				{
					// A schema that cannot be read or compiled is reported, and the buttons keep their state.
					MessageBox.Show(ex.Message, "Invalid XSD File", MessageBoxButtons.OK, MessageBoxIcon.Error);
					return;
				}
				finally
				{
					// Closes the file even when the handler throws, so a rejected schema file is
					// not left open.
					schemaReader.Close();
				}
				lblSchemaFilePath.Text = "Loaded schema: " + openXSDFile.FileName;
				btnValidate.Enabled = true;
				// Only one schema load is allowed; choosing again would add a second schema to the
				// same collection.
				btnChooseSchema.Enabled = false;
			}
		}

		/// <summary>
		/// Event handler for the "Validate XML File" button
		/// </summary>
		private void btnValidate_Click(object sender, System.EventArgs e)
		{
			//display dialog for openeing XML File
			if (openXMLFile.ShowDialog() == DialogResult.OK)
			{
				// The error list lives on the form and is shared across runs; clearing it here
				// keeps errors from an earlier document out of this report.
				errors.Clear();

				//get ready to read XML document into XMLTextReader
				XmlTextReader reader = new XmlTextReader(openXMLFile.FileName);

				//put XMLTextReader into XMLValidatingReader with the in-memory schema
				XmlValidatingReader validatingReader = new XmlValidatingReader(reader);
				// Hands the whole collection over, so every schema added in btnChooseSchema_Click
				// applies to this document.
				validatingReader.Schemas.Add(schemaToValidateAgainst);

				//our handler code will be called when we begin validation
				ValidationEventHandler eventHandler = new ValidationEventHandler (validateXMLDocument);
				// The handler must be attached before the first Read, or validation events raised
				// on the opening nodes would not be collected.
				validatingReader.ValidationEventHandler += eventHandler;

				//validate the document
				try
				{
					while (validatingReader.Read());
				}
				catch (XmlException ex)
				{
					// A document that is not well-formed is reported with the errors found before it.
					errors.Add(ex.Message);
				}
				finally
				{
					// Closes the file even when malformed XML makes Read throw.
					validatingReader.Close();
				}

				if (errors.Count == 0)
				{
					MessageBox.Show("The XML file " + openXMLFile.FileName + " is schema-valid!",
						"Schema-Valid XML Document", 
						MessageBoxButtons.OK, MessageBoxIcon.Information);
				}
				else
				{
					string errStr = "The XML file " + openXMLFile.FileName + 
						" is NOT schema-valid.  The following errors were found:\n\n";
					for (int x = 0; x < errors.Count; x++)
					{
						errStr = errStr + "   * " + errors[x].ToString() + "\n";
					}

					MessageBox.Show(errStr, 
						"XML Document is Schema-Invalid", 
						MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}			
		}

		/// <summary>
		/// Event handler to handle validation exceptions
		/// </summary>
		private void validateXMLDocument(object sender, ValidationEventArgs args)
		{
			// Collecting messages instead of throwing lets the read loop run to the end, so every
			// error in the document is reported, not just the first.
			errors.Add(args.Message);
		}

		private void validateXSDDocument(object sender, ValidationEventArgs args)
		{
			// Any schema read error or warning aborts the load; the exception escapes
			// XmlSchema.Read, so nothing is added to the collection and the buttons keep their
			// state.
			throw new Exception("The XSD file is not valid...");
		}
	}
}
