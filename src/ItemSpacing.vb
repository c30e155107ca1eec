Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' Vertical space between items, in hundredths of an inch (1 to 400 in the editor).
''' </summary>
<Serializable()> Public Class ItemSpacing
    Inherits TestDesignItem

    ''' <summary>
    ''' The default of 50 is half an inch in the unit the class summary gives.
    ''' </summary>
    Public Property Height As Integer = 50

    Public Sub New()
        MyInternalName = "Vertical Spacing"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' A spacing item has no text and no keep-together option.
        HasText = False
        HasKeepTogether = False
    End Sub

    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' The base update runs first. If the editor is another kind, Height keeps its previous
        ' value.
        MyBase.Update(objUTestItem)
        Dim objItem As UItemSpacing
        Try
            objItem = CType(objUTestItem, UItemSpacing)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub
        ' CInt rounds the editor value to a whole number.
        Height = CInt(objItem.IntegerInputSpacing.Value)
    End Sub

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter
        ' The properties are written under "Spacing" with no wrapper element, unlike the question
        ' items.
        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Spacing")
        Return writer
    End Function

    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
    End Sub

    Friend Overrides Function Clone() As Object
        ' Height is an Integer, so MemberwiseClone gives the copy its own value.
        Return Me.MemberwiseClone
    End Function
End Class
