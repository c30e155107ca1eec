''' <summary>
''' The picture editor's options: the largest width or height of a picture taken into the editor,
''' the default resolution, and whether that resolution is applied to pictures of saved tests. The
''' caller fills the fields from the settings and stores them back on OK.
''' </summary>
Public Class FormPictureEditorOptions

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The form uses the system message box typeface at a fixed 9 points, as the picture editor does.
        Dim fontMessageBox = System.Drawing.SystemFonts.MessageBoxFont
        Me.Font = New Font(fontMessageBox.Name, 9, fontMessageBox.Style)

    End Sub

End Class
