' Holds the border settings of one element (which of the four sides are drawn, plus color, line
' width and a rounded flag) and copies or persists them through XmlUtilities under the name
' "Border2". The All flag and the four side flags share state: setting All pushes its value onto
' every side, while clearing any single side clears All. Setting sides one by one never raises All
' back to True, so All reads True only after All = True with no side cleared since.
Imports System.Xml.XPath
Imports System.Xml

<Serializable()>
Public Class BorderProperties2
    Implements ICloneable

#Region "Variables And Properties"

    ''' <summary>
    ''' Starts False while Top and Bottom start True, so a new instance reports All = False with
    ''' only top and bottom set.
    ''' </summary>
    Private _all As Boolean
    Public Property All() As Boolean
        Get
            Return _all
        End Get
        Set(ByVal value As Boolean)
            ' Example: All = True sets all five flags True; a later Left = False leaves Right, Top
            ' and Bottom True but turns All False.
            _all = value
            _left = value
            _right = value
            _top = value
            _bottom = value
        End Set
    End Property

    Private _left As Boolean
    Public Property Left() As Boolean
        Get
            Return _left
        End Get
        Set(ByVal value As Boolean)
            _left = value
            If Not value Then
                _all = False
            End If
        End Set
    End Property

    Private _right As Boolean
    Public Property Right() As Boolean
        Get
            Return _right
        End Get
        Set(ByVal value As Boolean)
            _right = value
            If Not value Then
                _all = False
            End If
        End Set
    End Property

    Private _top As Boolean = True
    Public Property Top() As Boolean
        Get
            Return _top
        End Get
        Set(ByVal value As Boolean)
            _top = value
            If Not value Then
                _all = False
            End If
        End Set
    End Property

    Private _bottom As Boolean = True
    Public Property Bottom() As Boolean
        Get
            Return _bottom
        End Get
        Set(ByVal value As Boolean)
            _bottom = value
            If Not value Then
                _all = False
            End If
        End Set
    End Property

    Private _color As System.Drawing.Color = Color.Black
    Public Property Color() As System.Drawing.Color
        Get
            Return _color
        End Get
        Set(ByVal value As System.Drawing.Color)
            _color = value
        End Set
    End Property

    Private _lineWidth As Integer = 1
    Public Property LineWidth() As Integer
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Integer)
            _lineWidth = value
        End Set
    End Property

    Private _rounded As Boolean
    Public Property Rounded() As Boolean
        Get
            Return _rounded
        End Get
        Set(ByVal value As Boolean)
            _rounded = value
        End Set
    End Property

#End Region

#Region "Sub New"

#End Region

#Region "Methods"

    Public Function Clone() As Object Implements System.ICloneable.Clone

        ' Every field is a value type (Boolean, Color, Integer), so the memberwise copy shares
        ' nothing with the source.
        Dim newClass As BorderProperties2 = MemberwiseClone()
        Return newClass

    End Function

    Public Function WriteProperties(writer As XmlWriter) As XmlWriter

        ' A Nothing writer skips the write and is handed back unchanged, so callers can chain the
        ' result either way.
        If writer IsNot Nothing Then
            ''okay - but, if I find 2 different ways to check for legitimate writer
            ''1 - here, if myWriter Is Nothing Then Return myWriter
            ''2 - in WriteProperties at the check for property nodes
            ''I'm going to leave both in for the time being. Though #1 may be faster.

            XmlUtilities.WriteProperties(writer, Me, "Border2")
        End If
        Return writer

    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, "Border2")
        End If
    End Sub

#End Region

End Class
