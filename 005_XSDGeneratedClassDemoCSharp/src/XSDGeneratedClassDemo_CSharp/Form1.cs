using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.IO;

namespace XSDGeneratedClassDemo_CSharp
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.OpenFileDialog openXMLFile;
		private System.Windows.Forms.Button btnOpenFile;
		private System.Windows.Forms.ListView lstItemInfo;
		private System.Windows.Forms.ColumnHeader colItemNo;
		private System.Windows.Forms.ColumnHeader colQuant;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.ComboBox cmbOrders;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label lblOrderDate;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.TextBox txtCustInfo;
		/// <summary>
		/// Null until a file has been loaded.
		/// </summary>
		private orders oOrders = null;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}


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
			this.openXMLFile = new System.Windows.Forms.OpenFileDialog();
			this.btnOpenFile = new System.Windows.Forms.Button();
			this.lstItemInfo = new System.Windows.Forms.ListView();
			this.colItemNo = new System.Windows.Forms.ColumnHeader();
			this.colQuant = new System.Windows.Forms.ColumnHeader();
			this.label1 = new System.Windows.Forms.Label();
			this.cmbOrders = new System.Windows.Forms.ComboBox();
			this.label2 = new System.Windows.Forms.Label();
			this.lblOrderDate = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.txtCustInfo = new System.Windows.Forms.TextBox();
			this.SuspendLayout();
			// 
			// openXMLFile
			// 
			this.openXMLFile.Filter = "XML Files|*.xml|All Files|*.*";
			// 
			// btnOpenFile
			// 
			this.btnOpenFile.Location = new System.Drawing.Point(32, 8);
			this.btnOpenFile.Name = "btnOpenFile";
			this.btnOpenFile.Size = new System.Drawing.Size(216, 24);
			this.btnOpenFile.TabIndex = 0;
			this.btnOpenFile.Text = "Open Orders XML File";
			this.btnOpenFile.Click += new System.EventHandler(this.btnOpenFile_Click);
			// 
			// lstItemInfo
			// 
			this.lstItemInfo.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																						   this.colItemNo,
																						   this.colQuant});
			this.lstItemInfo.GridLines = true;
			this.lstItemInfo.Location = new System.Drawing.Point(24, 104);
			this.lstItemInfo.MultiSelect = false;
			this.lstItemInfo.Name = "lstItemInfo";
			this.lstItemInfo.Size = new System.Drawing.Size(232, 80);
			this.lstItemInfo.TabIndex = 1;
			this.lstItemInfo.View = System.Windows.Forms.View.Details;
			// 
			// colItemNo
			// 
			this.colItemNo.Text = "Item Number";
			this.colItemNo.Width = 95;
			// 
			// colQuant
			// 
			this.colQuant.Text = "Quantity";
			this.colQuant.Width = 132;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(8, 48);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(64, 16);
			this.label1.TabIndex = 2;
			this.label1.Text = "Orders:";
			// 
			// cmbOrders
			// 
			this.cmbOrders.Location = new System.Drawing.Point(56, 48);
			this.cmbOrders.Name = "cmbOrders";
			this.cmbOrders.Size = new System.Drawing.Size(121, 21);
			this.cmbOrders.TabIndex = 3;
			this.cmbOrders.SelectedIndexChanged += new System.EventHandler(this.cmbOrders_SelectedIndexChanged);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(24, 80);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(64, 16);
			this.label2.TabIndex = 4;
			this.label2.Text = "Order Date:";
			// 
			// lblOrderDate
			// 
			this.lblOrderDate.Location = new System.Drawing.Point(104, 80);
			this.lblOrderDate.Name = "lblOrderDate";
			this.lblOrderDate.Size = new System.Drawing.Size(168, 16);
			this.lblOrderDate.TabIndex = 5;
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(24, 200);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(136, 16);
			this.label3.TabIndex = 6;
			this.label3.Text = "Customer Information:";
			// 
			// txtCustInfo
			// 
			this.txtCustInfo.Location = new System.Drawing.Point(24, 216);
			this.txtCustInfo.Multiline = true;
			this.txtCustInfo.Name = "txtCustInfo";
			this.txtCustInfo.ReadOnly = true;
			this.txtCustInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.txtCustInfo.Size = new System.Drawing.Size(248, 80);
			this.txtCustInfo.TabIndex = 7;
			this.txtCustInfo.Text = "";
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(292, 309);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.txtCustInfo,
																		  this.label3,
																		  this.lblOrderDate,
																		  this.label2,
																		  this.cmbOrders,
																		  this.label1,
																		  this.lstItemInfo,
																		  this.btnOpenFile});
			this.Name = "Form1";
			this.Text = "XSD Generated Class Demo";
			this.Load += new System.EventHandler(this.Form1_Load);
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

		private void Form1_Load(object sender, System.EventArgs e)
		{

		}

		private void btnOpenFile_Click(object sender, System.EventArgs e)
		{
			if(openXMLFile.ShowDialog() == DialogResult.OK)
			{
				// Change the cursor. 
				Cursor.Current = Cursors.WaitCursor;
				// Deserialize the orders.xml that is loaded.
				XmlSerializer xs = new XmlSerializer(typeof(orders));
				// The using block closes the file as soon as deserializing ends, so the file is
				// not held open while the form shows it.
				try
				{
					using (StreamReader sr = new StreamReader(openXMLFile.FileName))
						oOrders = (orders)xs.Deserialize(sr);
				}
				catch (InvalidOperationException ex)
				{
					// A file that is not an orders document is reported, and the list keeps its orders.
					Cursor.Current = Cursors.Default;
					MessageBox.Show(ex.Message, "Not an Orders File", MessageBoxButtons.OK, MessageBoxIcon.Error);
					return;
				}

				// Place the order list into the Order combobox.
				cmbOrders.Items.Clear();
				// Combo entry i stands for oOrders.order[i], and the selection handler relies on that
				// order, so entries must stay in array order.
				// order is null when the file holds no order.
				for(int i=0;oOrders.order != null && i<oOrders.order.Length;i++)
					cmbOrders.Items.Add("Order " + (i+1).ToString());

				// Reset the cursor.
				Cursor.Current = Cursors.Default;			
			}
		}

		private void cmbOrders_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Get the index of the current selection.
			int index = cmbOrders.SelectedIndex;
			// SelectedIndex is -1 when nothing is selected, for example after the items are
			// cleared when another file is opened.
			if (index < 0)
				return;
			// Grab the order for the changed selection.
			ordersOrder oOrder = oOrders.order[index];
			// Populate the order date.
			lblOrderDate.Text = oOrder.date.ToLongDateString();
			//Popuate the customer text box.
			txtCustInfo.Text = oOrder.customer.name + "\r\n" +
							   oOrder.customer.address + "\r\n" +
							   oOrder.customer.phone;
			 
			// Clear all items to repopulate.
			lstItemInfo.Items.Clear();

			//Loop through each item in the order and add a 
			//new ListViewItem to the ListView.
			for(int i=0;i<oOrder.items.Length;i++)
			{
				ordersOrderItem oItem = oOrder.items[i];
				ListViewItem listItem = new ListViewItem(oItem.itemID);
				// quantity is an xsd:positiveInteger kept as a string, so it is shown exactly as
				// written in the file.
				listItem.SubItems.Add(oItem.quantity);
				lstItemInfo.Items.Add(listItem);
			}
		}
	}
}
