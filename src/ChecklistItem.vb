Imports System.ComponentModel
Imports System.Xml.XPath
Imports System.Xml


''' <summary>
''' One checklist entry: its text as plain string and rtf, the text direction, and the checked
''' state.
''' </summary>
<Serializable()>
Public Class ChecklistItem
    Implements IDisposable, ICloneable, IWriteRead


#Region "Variables And Properties"

    Private _textString As String = String.Empty
    <Browsable(True)>
    Public Property TextString() As String
        Get
            Return _textString
        End Get
        Set(ByVal value As String)
            _textString = value
        End Set
    End Property

    Private _textRtf As String = String.Empty
    <Browsable(True)>
    Public Property TextRtf() As String
        Get
            Return _textRtf
        End Get
        Set(ByVal value As String)
            _textRtf = value
        End Set
    End Property

    Private _textRtl As Boolean
    <Browsable(True)>
    Public Property TextRtl() As Boolean
        Get
            Return _textRtl
        End Get
        Set(ByVal value As Boolean)
            _textRtl = value
        End Set
    End Property

    Private _isChecked As Boolean
    <Browsable(True)>
    Public Property IsChecked() As Boolean
        Get
            Return _isChecked
        End Get
        Set(ByVal value As Boolean)
            _isChecked = value
        End Set
    End Property

#End Region

#Region "Sub New"

#End Region


#Region "Methods"

    'Arrays must be handled all in one routine, not in sequences with a similar name.
    'Therefore, there will be no sequences in a row of the same class items, even if wrapped in other objects. 
    '(The wrapping objects will contain individual items for each element of the array.)
    'Thus, the only item needing to be controlled will be the most recent item added to the list.
    'If the incoming writer is an arrayListWriter, then the last entry wrote was the "ArrayListItem."
    'Therefore, there is no need for keeping other information regarding older items as they have been handled previously.
    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml

        ' The element name is "CheckListItem" with a capital L. Readers must use the same
        ' spelling.
        myWriter.WriteStartElement("CheckListItem")
        myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
        myWriter.WriteEndElement()
        Return myWriter

    End Function

    ''' <summary>
    ''' A null iterator leaves the item unchanged. No name is passed, unlike BorderProperties2.
    ''' </summary>
    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml

        If myIterator IsNot Nothing Then
            XmlUtilities.ReadProperties(myIterator, Me)
        End If

    End Sub

    ''' <summary>
    ''' Strings cannot be changed in place, so a shallow copy gives an independent item.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim newClass As ChecklistItem = MemberwiseClone()
        Return newClass

    End Function

#End Region '' Methods

#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' There is nothing to release. This only records that Dispose has run.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region ''disposable pattern

End Class
