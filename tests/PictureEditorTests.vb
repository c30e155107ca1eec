Imports System.IO
Imports ZallaLor.RalleFen.DesignElements

<Xunit.CollectionDefinition("Picture editor", DisableParallelization:=True)>
Public Class PictureEditorCollection
End Class

''' <summary>
''' A picture item's editor opens the picture editor from its Picture button; a timer works the
''' editor (and the size dialog it opens) as the user would, once the clipart the program ships is
''' listed, and ends with OK.
''' </summary>
<Xunit.Collection("Picture editor")>
Public Class PictureEditorTests

    Private Shared ReadOnly Property Workspace As RadFormWorkspace
        Get
            Return Global.ZallaLor.RalleFen.My.MyProject.Forms.RadFormWorkspace
        End Get
    End Property

    ''' <summary>
    ''' Opens the editor of a picture item holding the picture and runs work on every tick while
    ''' the picture editor is open (with the size dialog when that is open too); returns the item's
    ''' editor after the picture editor has closed.
    ''' </summary>
    Private Shared Function EditThroughItem(picture As Image, work As Action(Of FormPictureEditor, FormImageResize)) As UItemPicture
        ' The clipart the program ships, which the build puts beside it (and beside the tests).
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Clipart")
        Dim oldFolder As String = Workspace.AppSettings.MyDefaultFolders.ClipartFolder
        Workspace.AppSettings.MyDefaultFolders.ClipartFolder = folder

        Dim itemEditor As New UItemPicture
        itemEditor.QuestionImage = picture
        itemEditor.OriginalQuestionImage = picture
        Dim busy As Boolean
        Try
            Using host As New Form, timer As New Timer With {.Interval = 100}
                host.Controls.Add(itemEditor)
                host.Show()
                AddHandler timer.Tick, Sub()
                                           Dim editor = Application.OpenForms.OfType(Of FormPictureEditor).FirstOrDefault
                                           If busy OrElse editor Is Nothing OrElse editor.ListViewClipart.Items.Count = 0 Then Exit Sub
                                           busy = True
                                           work(editor, Application.OpenForms.OfType(Of FormImageResize).FirstOrDefault)
                                           busy = False
                                       End Sub
                timer.Start()
                itemEditor.ButtonPictureQuestion.PerformClick()
                timer.Stop()
                host.Controls.Remove(itemEditor)
            End Using
        Finally
            Workspace.AppSettings.MyDefaultFolders.ClipartFolder = oldFolder
        End Try
        Return itemEditor
    End Function

    <Fact>
    Public Sub ResizedPictureComesBackAtNewSize()
        Dim picture As New Bitmap(200, 100)
        picture.SetResolution(96, 96)
        Dim opening, resized As Boolean
        Dim itemEditor As UItemPicture = EditThroughItem(picture,
            Sub(editor, sizeDialog)
                If sizeDialog IsNot Nothing Then
                    ' The ratio is kept, so a width of 300 gives a height of 150.
                    sizeDialog.NumericUpDownWidth.Value = 300
                    resized = True
                    sizeDialog.ButtonOk.PerformClick()
                ElseIf resized Then
                    editor.RadButtonOK.PerformClick()
                ElseIf Not opening Then
                    ' The size dialog is modal: it is opened after this tick, and later ticks work it.
                    opening = True
                    editor.BeginInvoke(New Action(Sub() editor.RadButtonElementEdit.PerformClick()))
                End If
            End Sub)

        Assert.Equal(New Size(300, 150), itemEditor.QuestionImage.Size)
        Assert.Equal(New Size(200, 100), itemEditor.OriginalQuestionImage.Size)
    End Sub

    <Fact>
    Public Sub PictureFromTheShippedClipartComesBackToItem()
        Dim chosen As String = Nothing
        Dim itemEditor As UItemPicture = EditThroughItem(Nothing,
            Sub(editor, sizeDialog)
                If editor.ModifiedOriginalImage Is Nothing Then
                    chosen = editor.ListViewClipart.Items(0).Tag.ToString
                    editor.ListViewClipart.Items(0).Selected = True
                Else
                    editor.RadButtonOK.PerformClick()
                End If
            End Sub)

        Dim picture As Bitmap = CType(itemEditor.QuestionImage, Bitmap)
        Using shipped As New Bitmap(chosen)
            Assert.Equal(shipped.Size, picture.Size)
            Assert.Equal(shipped.GetPixel(10, 10).ToArgb, picture.GetPixel(10, 10).ToArgb)
        End Using
        Assert.NotNull(itemEditor.PictureBoxQuestion.Image)
    End Sub

End Class
