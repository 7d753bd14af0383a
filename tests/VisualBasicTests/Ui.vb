Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives a form as a person would: clicks its button and, from a timer that ticks inside the
''' modal loops, answers its file dialog and closes each message box.
''' </summary>
Module Ui
    Private Const Declared As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly

    ''' <summary>
    ''' A folder that is never deleted, so the folder the file dialog remembers always exists.
    ''' </summary>
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "xml-demos-tests")).FullName

    Public Function TestFile(ByVal name As String, Optional ByVal text As String = Nothing) As String
        Dim filePath As String = Path.Combine(Folder, name)
        File.Delete(filePath)
        If text IsNot Nothing Then File.WriteAllText(filePath, text)
        Return filePath
    End Function

    Public Function Hidden(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        Do
            Dim field = type.GetField(name, Declared)
            If field IsNot Nothing Then Return field.GetValue(owner)
            Dim member = type.GetProperty(name, Declared)
            If member IsNot Nothing Then Return member.GetValue(owner)
            type = type.BaseType
        Loop
    End Function

    ''' <summary>
    ''' Clicks the button, picks filePath in the dialog (Nothing: Cancel) and returns each message
    ''' box shown, as its title, a new line and its text.
    ''' </summary>
    Public Function Click(ByVal form As Form, ByVal button As String, ByVal dialogName As String, ByVal filePath As String) As List(Of String)
        Dim messages As New List(Of String)
        Dim dialog As Object = Hidden(form, dialogName)
        Dim answered As Boolean = False
        form.Show()
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                        If box.GetType().Name = "MessageBoxForm" Then
                            messages.Add(box.Text & vbLf & CStr(Hidden(box, "msgbox_text")))
                            box.Close()
                        End If
                    Next
                    If Not answered AndAlso CType(Hidden(dialog, "form"), Form).Visible Then
                        answered = True
                        If filePath Is Nothing Then
                            CType(Hidden(dialog, "cancelButton"), Button).PerformClick()
                        Else
                            CType(Hidden(dialog, "fileNameComboBox"), ComboBox).Text = filePath
                            CType(Hidden(dialog, "openSaveButton"), Button).PerformClick()
                        End If
                    End If
                End Sub
            timer.Start()
            CType(Hidden(form, button), Button).PerformClick()
        End Using
        Return messages
    End Function
End Module
