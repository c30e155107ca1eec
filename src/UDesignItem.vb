Partial Public Class UDesignItem

    ''' <summary>
    ''' Every instance gets Kind "Design"; no other constructor sets a different value.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Kind = "Design"

    End Sub


End Class
