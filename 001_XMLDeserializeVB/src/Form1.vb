Imports System.Xml.Serialization
Imports System.IO


Partial Public Class Form1

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	<STAThread()> _
	Public Shared Sub Main()
		Application.Run(New Form1())
	End Sub

	''' <summary>
	''' Cancelling the dialog leaves all fields unchanged.
	''' </summary>
	Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
		Dim p As Person

		If (openXMLFile.ShowDialog() = DialogResult.OK) Then
			Dim ser As XmlSerializer
			Dim xt As StreamReader
			ser = New XmlSerializer(GetType(Person))
			xt = New StreamReader(openXMLFile.FileName)
			' Deserialize throws InvalidOperationException when the root is not person or a value
			' does not parse; that is reported, the file closed and the fields left as they were.
			Try
				p = CType(ser.Deserialize(xt), Person)
			Catch ex As InvalidOperationException
				MessageBox.Show(ex.Message, "Not a Person File", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			Finally
				xt.Close()
			End Try

			txtName.Text = p.Name
			txtAge.Text = CStr(p.Age)
			If p.Sex = Gender.Female Then
				cmbGender.SelectedIndex = cmbGender.FindString("Female")
			ElseIf p.Sex = Gender.Male Then
				cmbGender.SelectedIndex = cmbGender.FindString("Male")
			End If
			txtWeight.Text = CStr(p.Weight)
		End If
	End Sub

End Class
