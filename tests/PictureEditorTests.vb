Imports System.IO
Imports ZallaLor.RalleFen.DesignElements

<Xunit.CollectionDefinition("Picture editor", DisableParallelization:=True)>
Public Class PictureEditorCollection
End Class

''' <summary>
''' A picture item's editor opens the picture editor from its Picture button; a timer works the
''' editor (and the size dialog it opens) as the user would, once the clipart folder the test makes
''' is listed, and ends with OK.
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
        Dim folder As String = Path.Combine(Path.GetTempPath(), "clipart-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Using apple As New Bitmap(120, 60)
            Using g As Graphics = Graphics.FromImage(apple)
                g.Clear(Color.Red)
            End Using
            apple.SetResolution(96, 96)
            apple.Save(Path.Combine(folder, "apple.png"), Imaging.ImageFormat.Png)
        End Using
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
            Directory.Delete(folder, True)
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
    Public Sub PictureFromClipartFolderComesBackToItem()
        Dim itemEditor As UItemPicture = EditThroughItem(Nothing,
            Sub(editor, sizeDialog)
                If editor.ModifiedOriginalImage Is Nothing Then
                    editor.ListViewClipart.Items(0).Selected = True
                Else
                    editor.RadButtonOK.PerformClick()
                End If
            End Sub)

        Dim picture As Bitmap = CType(itemEditor.QuestionImage, Bitmap)
        Assert.Equal(New Size(120, 60), picture.Size)
        Assert.Equal(Color.Red.ToArgb, picture.GetPixel(60, 30).ToArgb)
        Assert.NotNull(itemEditor.PictureBoxQuestion.Image)
    End Sub

End Class
