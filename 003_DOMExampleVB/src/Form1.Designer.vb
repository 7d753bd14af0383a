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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkFormatting As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtAuthor1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAuthor2 As System.Windows.Forms.TextBox
    Friend WithEvents saveXMLFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtAuthor3 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.txtAuthor1 = New System.Windows.Forms.TextBox
        Me.txtAuthor2 = New System.Windows.Forms.TextBox
        Me.txtAuthor3 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.saveXMLFile = New System.Windows.Forms.SaveFileDialog
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkFormatting = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Title:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Price:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Year Published:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Author:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Author:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Author:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(120, 64)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(152, 20)
        Me.txtTitle.TabIndex = 6
        Me.txtTitle.Text = ""
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(120, 96)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(152, 20)
        Me.txtPrice.TabIndex = 7
        Me.txtPrice.Text = ""
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(120, 120)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(152, 20)
        Me.txtYear.TabIndex = 8
        Me.txtYear.Text = ""
        '
        'txtAuthor1
        '
        Me.txtAuthor1.Location = New System.Drawing.Point(120, 152)
        Me.txtAuthor1.Name = "txtAuthor1"
        Me.txtAuthor1.Size = New System.Drawing.Size(152, 20)
        Me.txtAuthor1.TabIndex = 9
        Me.txtAuthor1.Text = ""
        '
        'txtAuthor2
        '
        Me.txtAuthor2.Location = New System.Drawing.Point(120, 184)
        Me.txtAuthor2.Name = "txtAuthor2"
        Me.txtAuthor2.Size = New System.Drawing.Size(152, 20)
        Me.txtAuthor2.TabIndex = 10
        Me.txtAuthor2.Text = ""
        '
        'txtAuthor3
        '
        Me.txtAuthor3.Location = New System.Drawing.Point(120, 216)
        Me.txtAuthor3.Name = "txtAuthor3"
        Me.txtAuthor3.Size = New System.Drawing.Size(152, 20)
        Me.txtAuthor3.TabIndex = 11
        Me.txtAuthor3.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(80, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 24)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Create XML"
        '
        'saveXMLFile
        '
        Me.saveXMLFile.FileName = "doc1"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(264, 40)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "This demo allows the user to enter the fields for a <book> XML element, and then " & _
        "writes them out to the specified file."
        '
        'chkFormatting
        '
        Me.chkFormatting.Location = New System.Drawing.Point(64, 248)
        Me.chkFormatting.Name = "chkFormatting"
        Me.chkFormatting.Size = New System.Drawing.Size(168, 16)
        Me.chkFormatting.TabIndex = 14
        Me.chkFormatting.Text = "Apply indenting formatting?"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(288, 309)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkFormatting, Me.Label7, Me.Button1, Me.txtAuthor3, Me.txtAuthor2, Me.txtAuthor1, Me.txtYear, Me.txtPrice, Me.txtTitle, Me.Label6, Me.Label5, Me.Label4, Me.Label3, Me.Label2, Me.Label1})
        Me.Name = "Form1"
        Me.Text = "Create Book XML"
        Me.ResumeLayout(False)

    End Sub

End Class
