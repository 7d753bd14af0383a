Imports System.Windows.Forms
Imports Xunit

Public Class LoadPersonTests
    <Fact>
    Public Sub LoadsAPersonThatSavePersonWrote()
        ' The file has a person root with xsi and xsd namespace declarations, weight as an
        ' attribute and name, age and sex as child elements.
        Dim filePath As String = TestFile("loaded-person.xml",
            "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf &
            "<person xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" weight=""61"">" & vbCrLf &
            "  <name>Ann</name>" & vbCrLf & "  <age>34</age>" & vbCrLf & "  <sex>Female</sex>" & vbCrLf & "</person>")
        Using form As New XMLDeserialize_VB.Form1()
            ' shown is a function, so each call rereads the four controls' current text in name,
            ' age, gender and weight order.
            Dim shown = Function() {"txtName", "txtAge", "cmbGender", "txtWeight"}.Select(Function(f) CType(Hidden(form, f), Control).Text)
            Click(form, "btnLoad", "openXMLFile", filePath)
            Assert.Equal({"Ann", "34", "Female", "61"}, shown())

            ' Cancel leaves every field as it was, a typed one too.
            CType(Hidden(form, "txtName"), TextBox).Text = "Typed"
            ' Passing Nothing makes Click press Cancel in the open dialog.
            Click(form, "btnLoad", "openXMLFile", Nothing)
            Assert.Equal({"Typed", "34", "Female", "61"}, shown())

            ' A file that is not a person is reported, and the fields stay as they were.
            Assert.Equal({"Not a Person File" & vbLf & "There is an error in XML document (1, 2)."},
                Click(form, "btnLoad", "openXMLFile", TestFile("orders.xml", "<orders><order/></orders>")))
            ' The fields keep the values they had before the failed load, including the typed
            ' name.
            Assert.Equal({"Typed", "34", "Female", "61"}, shown())
        End Using
    End Sub
End Class
