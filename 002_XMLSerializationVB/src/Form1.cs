/*
 * A small Windows Forms window collects a name, age, gender and weight, and when the button is
 * clicked it asks for a file path, builds a Person from the inputs and writes it to that file as
 * XML with XmlSerializer. InitializeComponent creates every control and stores each one through
 * its property. Assigning btnSave through its property is what attaches btnSave_Click, so the
 * button only responds because the control is set through that property. Main starts the form on
 * an STA thread.
 */
namespace XMLSerialization_VB
{
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.IO;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using System.Xml.Serialization;

    public class Form1 : Form
    {
        /// <summary>
        /// Each control field is reached through the matching property below, and code assigns the
        /// properties rather than the fields so that any setter logic runs.
        /// </summary>
        [AccessedThroughProperty("txtAge")]
        private  TextBox _txtAge;
        [AccessedThroughProperty("Label3")]
        private  Label _Label3;
        [AccessedThroughProperty("Label2")]
        private  Label _Label2;
        [AccessedThroughProperty("txtName")]
        private  TextBox _txtName;
        [AccessedThroughProperty("Label1")]
        private  Label _Label1;
        [AccessedThroughProperty("btnSave")]
        private  Button _btnSave;
        [AccessedThroughProperty("saveXMLFile")]
        private  SaveFileDialog _saveXMLFile;
        [AccessedThroughProperty("cmbGender")]
        private  ComboBox _cmbGender;
        [AccessedThroughProperty("txtWeight")]
        private  TextBox _txtWeight;
        [AccessedThroughProperty("Label4")]
        private  Label _Label4;
        private IContainer components;

        public Form1()
        {
            this.InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            // The container is disposed only on an explicit Dispose call, not when the finalizer
            // calls with disposing false.
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the controls, their positions and tab order, then adds them between SuspendLayout
        /// and ResumeLayout so layout is done once; the DropDownList style limits cmbGender.Text to
        /// empty, "Male" or "Female".
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.Label1 = new Label();
            this.txtName = new TextBox();
            this.Label2 = new Label();
            this.Label3 = new Label();
            this.txtAge = new TextBox();
            this.cmbGender = new ComboBox();
            this.Label4 = new Label();
            this.txtWeight = new TextBox();
            this.btnSave = new Button();
            this.saveXMLFile = new SaveFileDialog();
            base.SuspendLayout();
            this.Label1.Location = new Point(8, 8);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(56, 16);
            this.Label1.TabIndex = 0;
            this.Label1.Text = "Name:";
            this.txtName.Location = new Point(88, 8);
            this.txtName.Name = "txtName";
            this.txtName.Size = new Size(104, 20);
            this.txtName.TabIndex = 1;
            this.txtName.Text = "";
            this.Label2.Location = new Point(8, 37);
            this.Label2.Name = "Label2";
            this.Label2.Size = new Size(56, 16);
            this.Label2.TabIndex = 2;
            this.Label2.Text = "Age:";
            this.Label3.Location = new Point(8, 66);
            this.Label3.Name = "Label3";
            this.Label3.Size = new Size(56, 16);
            this.Label3.TabIndex = 3;
            this.Label3.Text = "Gender:";
            this.txtAge.Location = new Point(88, 37);
            this.txtAge.Name = "txtAge";
            this.txtAge.Size = new Size(104, 20);
            this.txtAge.TabIndex = 4;
            this.txtAge.Text = "";
            this.cmbGender.DropDownStyle = ComboBoxStyle.DropDownList;
            this.cmbGender.Items.AddRange(new object[] { "Male", "Female" });
            this.cmbGender.Location = new Point(88, 66);
            this.cmbGender.Name = "cmbGender";
            this.cmbGender.Size = new Size(104, 21);
            this.cmbGender.TabIndex = 5;
            this.Label4.Location = new Point(8, 96);
            this.Label4.Name = "Label4";
            this.Label4.Size = new Size(56, 16);
            this.Label4.TabIndex = 6;
            this.Label4.Text = "Weight:";
            this.txtWeight.Location = new Point(88, 96);
            this.txtWeight.Name = "txtWeight";
            this.txtWeight.Size = new Size(104, 20);
            this.txtWeight.TabIndex = 7;
            this.txtWeight.Text = "";
            this.btnSave.Location = new Point(24, 136);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new Size(176, 24);
            this.btnSave.TabIndex = 8;
            this.btnSave.Text = "Save Person";
            this.saveXMLFile.DefaultExt = "xml";
            this.saveXMLFile.Title = "Save the Serialized Object";
            base.AutoScaleBaseSize = new Size(5, 13);
            base.ClientSize = new Size(240, 197);
            base.Controls.AddRange(new Control[] { this.btnSave, this.txtWeight, this.Label4, this.cmbGender, this.txtAge, this.Label3, this.Label2, this.txtName, this.Label1 });
            base.Name = "Form1";
            this.Text = "XML Serialization Demo";
            base.ResumeLayout(false);
        }

        /// <summary>
        /// Windows Forms and common dialogs such as SaveFileDialog need a single-threaded
        /// apartment.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            Application.Run(new Form1());
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            // Cancelling the dialog skips everything, so no file is created.
            if (this.saveXMLFile.ShowDialog() == DialogResult.OK)
            {
                Person objectToSerialize = new Person();
                objectToSerialize.Name = this.txtName.Text;
                // Empty or non-numeric age text makes ToInteger throw here, before the writer at
                // 144 opens, so no file is created.
                objectToSerialize.Age = Conversions.ToInteger(this.txtAge.Text);
                // With nothing selected, Text is empty, neither branch runs and Sex keeps its
                // default of Gender.Male.
                if (this.cmbGender.Text == "Male")
                {
                    objectToSerialize.Sex = Gender.Male;
                }
                else if (this.cmbGender.Text == "Female")
                {
                    objectToSerialize.Sex = Gender.Female;
                }
                objectToSerialize.Weight = Conversions.ToInteger(this.txtWeight.Text);
                // The StreamWriter constructor that takes a path creates the file or overwrites an
                // existing one.
                StreamWriter txtWriter = new StreamWriter(this.saveXMLFile.FileName);
                // For example, name "abc", age 30, Female and weight 60 produce roughly <person
                // weight="60"><name>abc</name><age>30</age><sex>Female</sex></person>.
                new XmlSerializer(typeof(Person)).Serialize(txtWriter, objectToSerialize);
                txtWriter.Close();
                MessageBox.Show("The data you have entered has been saved to " + this.saveXMLFile.FileName, "Information Saved", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
        }

        internal virtual SaveFileDialog saveXMLFile
        {
            get
            {
                return this._saveXMLFile;
            }
            // Synchronized makes the setter lock on the form instance while it assigns.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._saveXMLFile = value;
            }
        }

        internal virtual Button btnSave
        {
            get
            {
                return this._btnSave;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Detaching from the old button before the swap stops it from still calling
                // btnSave_Click, and attaching to the new one wires up Click; a null value on
                // either side is skipped.
                if (this._btnSave != null)
                {
                    this._btnSave.Click -= new EventHandler(this.btnSave_Click);
                }
                this._btnSave = value;
                if (this._btnSave != null)
                {
                    this._btnSave.Click += new EventHandler(this.btnSave_Click);
                }
            }
        }


        internal virtual Label Label4
        {
            get
            {
                return this._Label4;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Label4 = value;
            }
        }

        internal virtual TextBox txtWeight
        {
            get
            {
                return this._txtWeight;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._txtWeight = value;
            }
        }

        internal virtual TextBox txtName
        {
            get
            {
                return this._txtName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._txtName = value;
            }
        }

        internal virtual TextBox txtAge
        {
            get
            {
                return this._txtAge;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._txtAge = value;
            }
        }

        internal virtual Label Label2
        {
            get
            {
                return this._Label2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Label2 = value;
            }
        }

        internal virtual ComboBox cmbGender
        {
            get
            {
                return this._cmbGender;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._cmbGender = value;
            }
        }

        internal virtual Label Label1
        {
            get
            {
                return this._Label1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Label1 = value;
            }
        }

        internal virtual Label Label3
        {
            get
            {
                return this._Label3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Label3 = value;
            }
        }
    }
}
