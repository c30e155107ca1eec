' An end-of-group marker in a test design. It holds no text and no picture and takes no part in
' keep-together, so search, replace and picture queries report nothing for it. Writing and reading
' its XML go through the shared XmlUtilities helpers, and cloning is a plain member copy.
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.FontUtilities

<Serializable>
Public Class ItemEndGroup
    Inherits TestDesignItem


#Region "Constructors"

    Public Sub New()

        MyBase.New()

        ' The internal name is the lookup key passed to GetItemReferenceIsEvaluationItem below, so
        ' it must be set before that call.
        MyInternalName = "End Group"
        IsGroupingItem = True
        HasText = False
        HasKeepTogether = False
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)

    End Sub

#End Region

#Region "Internal Methods"
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)

        Dim objUItemEndGroup As UItemEndGroup = Nothing

        Try
            objUItemEndGroup = DirectCast(objUTestItem, UItemEndGroup)
        Catch ex As System.InvalidCastException
        End Try
    End Sub
    ''' <summary>
    ''' With no text to search, this always reports no match.
    ''' </summary>
    Friend Overrides Function PreSearch(searchValue As String, searchOptions As RichTextBoxFinds) As Boolean

        Return False

    End Function

    ''' <summary>
    ''' Returns zero, so a caller that sums replacement counts across items is unaffected by this
    ''' item.
    ''' </summary>
    Friend Overrides Function ReplaceAll(searchValue As String, replaceValue As String, searchOptions As RichTextBoxFinds) As Integer

        Return 0

    End Function

    Friend Overrides Function ItemHasPicture() As String

        Return "No"
    End Function

#End Region
#Region "Serialization"
    Friend Overrides Function WriteProperties(writer As System.Xml.XmlWriter) As System.Xml.XmlWriter

        ' A Nothing writer is returned as is and nothing is written; otherwise the properties go
        ' under the "EndGroup" name.
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "EndGroup")
        End If
        Return writer

    End Function
    Friend Overrides Sub ReadProperties(iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
    End Sub

#End Region

#Region "Cloning"
    Friend Overrides Function Clone() As Object

        Dim clonedItem As ItemEndGroup

        ' MemberwiseClone is shallow, so any reference-type fields inherited from the base are
        ' shared with the original.
        clonedItem = CType(MemberwiseClone(), ItemEndGroup)

        Return clonedItem
    End Function

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)

        ' The base Dispose sits in Finally, so it runs even if the local cleanup throws, and
        ' disposedValue is set on every call.
        Try
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class
