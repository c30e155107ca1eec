' A question item subclass whose Update runs the base update, tries a cast to UQuestionItem2 and
' stores nothing of its own.
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.FontUtilities

<Serializable()>
Public Class TestQuestionItem2
    Inherits TestQuestionItem


#Region "Constructors"

    Public Sub New()

        MyBase.New()

    End Sub

#End Region


#Region "Internal Methods"
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)


        Dim objUItemQuestion2 As UQuestionItem2 = Nothing

        Try
            objUItemQuestion2 = CType(objUTestItem, UQuestionItem2)
        Catch ex As InvalidCastException
        End Try

    End Sub

#End Region


End Class
