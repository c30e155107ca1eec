''' <summary>
''' Specializes UQuestionItem without adding behavior of its own: both overrides only delegate to
''' the base class, and tab indexes are set when the control loads.
''' </summary>
Public Class UQuestionItem2

    Inherits UQuestionItem


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub UQuestionItem2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetTabIndexes()

    End Sub

    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

End Class
