Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents btnLoad As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents openXMLFile As System.Windows.Forms.OpenFileDialog
	Friend WithEvents txtName As System.Windows.Forms.TextBox
	Friend WithEvents txtWeight As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtAge As System.Windows.Forms.TextBox
	Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtName = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtAge = New System.Windows.Forms.TextBox()
		Me.cmbGender = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.txtWeight = New System.Windows.Forms.TextBox()
		Me.btnLoad = New System.Windows.Forms.Button()
		Me.openXMLFile = New System.Windows.Forms.OpenFileDialog()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(56, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Name:"
		'
		'txtName
		'
		Me.txtName.Location = New System.Drawing.Point(88, 8)
		Me.txtName.Name = "txtName"
		Me.txtName.Size = New System.Drawing.Size(104, 20)
		Me.txtName.TabIndex = 1
		Me.txtName.Text = ""
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 37)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(56, 16)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Age:"
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(8, 66)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(56, 16)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Gender:"
		'
		'txtAge
		'
		Me.txtAge.Location = New System.Drawing.Point(88, 37)
		Me.txtAge.Name = "txtAge"
		Me.txtAge.Size = New System.Drawing.Size(104, 20)
		Me.txtAge.TabIndex = 4
		Me.txtAge.Text = ""
		'
		'cmbGender
		'
		Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbGender.Items.AddRange(New Object() {"Male", "Female"})
		Me.cmbGender.Location = New System.Drawing.Point(88, 66)
		Me.cmbGender.Name = "cmbGender"
		Me.cmbGender.Size = New System.Drawing.Size(104, 21)
		Me.cmbGender.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(8, 96)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(56, 16)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Weight:"
		'
		'txtWeight
		'
		Me.txtWeight.Location = New System.Drawing.Point(88, 96)
		Me.txtWeight.Name = "txtWeight"
		Me.txtWeight.Size = New System.Drawing.Size(104, 20)
		Me.txtWeight.TabIndex = 7
		Me.txtWeight.Text = ""
		'
		'btnLoad
		'
		Me.btnLoad.Location = New System.Drawing.Point(24, 136)
		Me.btnLoad.Name = "btnLoad"
		Me.btnLoad.Size = New System.Drawing.Size(176, 24)
		Me.btnLoad.TabIndex = 8
		Me.btnLoad.Text = "Load Person"
		'
		'openXMLFile
		'
		Me.openXMLFile.Filter = "XML Files|*.xml|All Files|*.*"
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(240, 197)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnLoad, Me.txtWeight, Me.Label4, Me.cmbGender, Me.txtAge, Me.Label3, Me.Label2, Me.txtName, Me.Label1})
		Me.Name = "Form1"
		Me.Text = "XML Serialization Demo"
		Me.ResumeLayout(False)

	End Sub

End Class
