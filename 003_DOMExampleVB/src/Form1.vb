Option Explicit

Imports System.Xml
Imports System.IO


'====================================================================================
'   Module    : Form1
'   Purpose   : implements user-interface, storing entered fields from form into a
'               well-formed XML document, and then saving to the specified filename.
'====================================================================================

Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    '====================================================================
    '   Proc   : Main
    '   Desc   : Main entry point for the application.
    '====================================================================
    <STAThread()> _
    Shared Sub Main()
        Application.Run(New Form1)
    End Sub


    '=======================================================================
    '   Proc   : Button1_Click
    '   Desc   : Event handler for when Button1 clicked.
    '            Gets the file location from the user, if user doesn't
    '            click cancel, then writes out the current fields entered
    '            into a well-formed XML document.
    '=======================================================================

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' display the file dialog box for the user to select the file to save as
        ' will create a new file if it doesn't currently exist.
        Dim doc As XmlDocument
        Dim nodeBook, nodeTitle, nodeYear, nodeAuthors, nodeAuthor As XmlElement
        Dim attrPrice As XmlAttribute
        Dim ndText As XmlText


        ' On Cancel nothing is built or written.
        If saveXMLFile.ShowDialog() = DialogResult.OK Then

            ' create a well-formed XML document
            doc = New XmlDocument
            ' Save indents its output only when PreserveWhitespace is False, so checking the box
            ' gives indented output and leaving it clear writes everything on one line.
            doc.PreserveWhitespace = Not chkFormatting.Checked

            ' create the book element
            nodeBook = doc.CreateElement("book")
            ' An XmlDocument allows only one root element; further elements must go under
            ' nodeBook.
            doc.AppendChild(nodeBook)


            attrPrice = doc.CreateAttribute("price")
            ' Price text is stored verbatim, with no numeric check, so an empty box gives
            ' price="".
            attrPrice.Value = txtPrice.Text

            nodeBook.Attributes.Append(attrPrice)

            ' create a new node for Title
            nodeTitle = doc.CreateElement("title")

            ' it is good practice to set the value (text) for an element in a separate step.
            ndText = doc.CreateTextNode(txtTitle.Text)

            ' append the text to the element
            nodeTitle.AppendChild(ndText)

            ' append to the book element
            nodeBook.AppendChild(nodeTitle)

            ' create the Year Published Node. Append the Text and
            ' add the node to the Book element in one step:
            nodeYear = doc.CreateElement("year")
            nodeYear.AppendChild(doc.CreateTextNode(txtYear.Text))
            ' Children appear in append order: title, year, then authors.
            nodeBook.AppendChild(nodeYear)


            ' create the <authors> container node for multiple authors
            nodeAuthors = doc.CreateElement("authors")
            ' Empty author boxes are skipped, but whitespace-only text still counts as an author;
            ' if all three are empty an empty <authors/> element is still written.
            If txtAuthor1.Text.Length > 0 Then
                ' Each CreateElement returns a new node, so reusing this variable for every author
                ' does not overwrite an earlier one.
                nodeAuthor = doc.CreateElement("author")
                nodeAuthor.AppendChild(doc.CreateTextNode(txtAuthor1.Text))
                nodeAuthors.AppendChild(nodeAuthor)
            End If

            If txtAuthor2.Text.Length > 0 Then
                nodeAuthor = doc.CreateElement("author")
                nodeAuthor.AppendChild(doc.CreateTextNode(txtAuthor2.Text))
                nodeAuthors.AppendChild(nodeAuthor)
            End If

            If txtAuthor3.Text.Length > 0 Then
                nodeAuthor = doc.CreateElement("author")
                nodeAuthor.AppendChild(doc.CreateTextNode(txtAuthor3.Text))
                nodeAuthors.AppendChild(nodeAuthor)
            End If

            nodeBook.AppendChild(nodeAuthors)

            ' An existing file at this path is overwritten.
            doc.Save(saveXMLFile.FileName)

            MessageBox.Show("The file " & saveXMLFile.FileName & " has been created with the specified XML content.")

        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
