Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class CreateXmlTests
    ''' <summary>
    ''' Created fills the form's text boxes and formatting check box, saves through Button1 by
    ''' answering the save dialog with filePath, checks the book read back from disk, and returns
    ''' the file's trimmed text.
    ''' </summary>
    Private Shared Function Created(ByVal indented As Boolean) As String
        ' The file name carries True or False, so the indented and unindented runs each start from
        ' their own freshly deleted file.
        Dim filePath As String = TestFile("book-" & indented & ".xml")
        Using form As New DOMExample_VB.Form1()
            Dim entries As New Dictionary(Of String, String) From {
                {"txtTitle", "XML for All"}, {"txtPrice", "29.99"}, {"txtYear", "2004"},
                {"txtAuthor1", "Ann Lee"}, {"txtAuthor2", ""}, {"txtAuthor3", "Bo Kim"}}
            For Each entry In entries
                CType(Hidden(form, entry.Key), TextBox).Text = entry.Value
            Next
            CType(Hidden(form, "chkFormatting"), CheckBox).Checked = indented
            ' Exactly one message box is expected, with an empty title, then a line feed and the
            ' confirmation text.
            Assert.Equal({"" & vbLf & "The file " & filePath & " has been created with the specified XML content."},
                Click(form, "Button1", "saveXMLFile", filePath))
        End Using
        Dim book As XElement = XElement.Load(filePath)
        Assert.Equal("29.99", CStr(book.Attribute("price")))
        Assert.Equal({"title", "year", "authors"}, book.Elements().Select(Function(e) e.Name.LocalName))
        Assert.Equal("XML for All", CStr(book.Element("title")))
        Assert.Equal("2004", CStr(book.Element("year")))
        Assert.Equal({"Ann Lee", "Bo Kim"}, book.Element("authors").Elements("author").Select(Function(e) e.Value))
        Return File.ReadAllText(filePath).Trim()
    End Function

    <Fact>
    Public Sub CreatesTheBookIndentedOnlyWhenChecked()
        ' Removing carriage returns lets the check match whichever line ending the save writes,
        ' with title indented two spaces.
        Assert.Contains(vbLf & "  <title>", Created(True).Replace(vbCr, ""))
        Assert.DoesNotContain(vbLf, Created(False))
    End Sub
End Class
