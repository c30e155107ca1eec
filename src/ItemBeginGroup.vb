Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.Enumerations
Imports System.Drawing

''' <summary>
''' Marker that starts a group of test items. It has no text, picture or keep-together option. Its
''' three NoRandomize flags come from the item dialog and are saved with the item.
''' </summary>
<Serializable()>
Public Class ItemBeginGroup
    Inherits TestDesignItem

    Private _noRandomizeQuestions As Boolean
    Private _noRandomizeQuestionElements As Boolean
    Private _noRandomizeDesignItems As Boolean

    Private disposedValue As Boolean         ' To detect redundant calls

    Public Property NoRandomizeQuestions As Boolean
        Get
            Return _noRandomizeQuestions
        End Get
        Set(ByVal value As Boolean)
            _noRandomizeQuestions = value
        End Set
    End Property
    Public Property NoRandomizeQuestionElements As Boolean
        Get
            Return _noRandomizeQuestionElements
        End Get
        Set(ByVal value As Boolean)
            _noRandomizeQuestionElements = value
        End Set
    End Property
    Public Property NoRandomizeDesignItems As Boolean
        Get
            Return _noRandomizeDesignItems
        End Get
        Set(ByVal value As Boolean)
            _noRandomizeDesignItems = value
        End Set
    End Property

    Public Sub New()
        ' Public - used by UI:workspace.
        MyInternalName = "Begin Group"
        ' This is a grouping item.
        IsGroupingItem = True
        HasText = False
        HasKeepTogether = False
        ' This has to come after MyInternalName is set, because the evaluation flag is looked up
        ' by that name.
        IsEvaluationItem = My.Forms.RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
    End Sub
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' Update the item's properties with those entered in the specific item dialog.
        MyBase.Update(objUTestItem)
        ' Create an instance of UItemBeginGroup.
        Dim objUItemBeginGroup As UItemBeginGroup = Nothing
        ' If the dialog is not a UItemBeginGroup, the flags keep their earlier values. The base
        ' Update has already run by this point.
        Try
            ' Cast the object that holds a reference to UItemBeginGroup.
            objUItemBeginGroup = CType(objUTestItem, UItemBeginGroup)
        Catch ex As InvalidCastException
            ' Do nothing.
            Return
        End Try
        NoRandomizeQuestions = objUItemBeginGroup.RadCheckBoxNoRandomizeQuestions.Checked
        NoRandomizeDesignItems = objUItemBeginGroup.RadCheckBoxNoRandomizeDesignItems.Checked
        NoRandomizeQuestionElements = objUItemBeginGroup.RadCheckBoxNoRandomizeQuestionElements.Checked
    End Sub
    ''' <summary>
    ''' There is no text to search, so Find never matches here and ReplaceAll reports 0
    ''' replacements.
    ''' </summary>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' This is overwritten in those classes used in the Find process.
        Return False
    End Function
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        ' Returns the number of replacements.
        Return 0
    End Function
    Friend Overrides Function ItemHasPicture() As String
        Return "No"
    End Function
    ''' <summary>
    ''' Properties are written under the name "BeginGroup". A Nothing writer is returned unchanged.
    ''' </summary>
    Friend Overrides Function WriteProperties(ByVal writer As System.Xml.XmlWriter) As System.Xml.XmlWriter
        If Not writer Is Nothing Then
            ' Write our properties under the object's name.
            writer = XmlUtilities.WriteProperties(writer, Me, "BeginGroup")
        End If
        Return writer
    End Function
    Friend Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
    End Sub
    Friend Overrides Function Clone() As Object
        ' The only fields of this class are Booleans, so the memberwise copy covers all of its own
        ' state.
        Dim myClone As ItemBeginGroup = CType(MemberwiseClone(), ItemBeginGroup)
        ' Deep copy reference type members.
        Return myClone
    End Function

#Region "IDisposable Support"
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The Finally makes sure the base class is always disposed, even if the code above throws.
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
