' Holds the settings of a solution document: nested layout, item, page, header, footer and title
' group property objects, plus hidden-text, answer-hiding and notes options that are shown in a
' property browser. The constructor fills the defaults from the workspace settings, and
' TransferDocumentProperties can later replace the nested objects with those of a
' DocumentProperties. WriteProperties and ReadProperties move the values to and from XML through
' XmlUtilities inside a SolutionOptions element. The notes font is kept both as a Font and as
' editable text, and each setter keeps the two in step.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.XPath

Public Class SolutionProperties
    Implements IDisposable

#Region "Properties"

    ''' <summary>
    ''' Browsable(False) keeps the nested property objects out of the property browser; only the
    ''' attributed options below appear there, grouped by Category.
    ''' </summary>
    <Browsable(False)> _
    Public Property SolutionLayout As DocumentLayoutProperties
    <Browsable(False)> _
    Public Property MyQuestionItems As DocumentQuestionItemProperties
    <Browsable(False)> _
    Public Property MyDesignItems As DocumentDesignItemProperties
    <Browsable(False)> _
    Public Property PageSettings As MyPageSettings
    <Browsable(False)> _
    Public Property MyHeaderProperties As HeaderProperties
    <Browsable(False)> _
    Public Property MyFooterProperties As FooterProperties
    <Browsable(False)> _
    Public Property MyTitleGroupProperties As TitleGroupProperties


    <Browsable(True)> _
    <Category("Hidden Text")> _
    <DisplayName("Hidden Text Color")> _
    <Description("Specifies the color used to display the hidden text. Press the ellipsis button to display the color selection dialog.")> _
    Public Property HiddenTextColor As Color = Color.DodgerBlue

    <Browsable(True)> _
    <Category("Hidden Text")> _
    <DisplayName("Hidden Text Leader")> _
    <Description("Determines the text for the hidden text leader.")> _
    Public Property HiddenTextLeader As String = "*"

    <Browsable(True)> _
    <Category("Hide Answers")> _
    <DisplayName("Hide Short Answers and Lines")> _
    <Description("If checked, short answer text, lines, and images will not be shown on the solution document. Only the question will be displayed.")> _
    Public Property HideShortAnswer As Boolean

    <Browsable(True)> _
    <Category("Hide Answers")> _
    <DisplayName("Hide Long Answers and Lines")> _
    <Description("If checked, long answer text, lines, and images will not be shown on the solution document. Only the question will be displayed.")> _
    Public Property HideLongAnswer As Boolean

    <Browsable(True)> _
    <Category("Hide Answers")> _
    <DisplayName("Hide Multi-Part Answers and Lines")> _
    <Description("If checked, multi-part answer text and lines will not be shown on the solution document. Only the question will be displayed.")> _
    Public Property HideMultiPartAnswer As Boolean

    <Browsable(True)> _
    <Category("Notes")> _
    <DisplayName("Show Notes")> _
    <Description("If checked, notes assigned to the question will be shown on the solution document.")> _
    Public Property ShowNotes As Boolean

    <Browsable(True)> _
    <Category("Notes")> _
    <DisplayName("Notes Text Leader")> _
    <Description("Determines the text for the notes leader.")> _
    Public Property NotesLeader As String = "Notes:"

    ''' <summary>
    ''' Editable text form of the notes font, written as name, size and style; XmlIgnore makes
    ''' XmlSerializer skip it.
    ''' </summary>
    <Browsable(True)> _
    <XmlIgnore()> _
    <Category("Notes")> _
    <DisplayName("Notes Font")> _
    <Description("The font used to display the notes. Press the ellipsis button to display the font selection dialog. Maximum font size is 144 points.")> _
    Public Property EditNotesFont As String
        Get
            Return _editNotesFont
        End Get
        Set(value As String)
            ' Setting the same text does nothing. Text that FontUtilities turns into a Font
            ' replaces both the stored text and the font, and the old font is disposed. Text it
            ' cannot parse is dropped, and the text is rebuilt from the current font, or set empty
            ' when there is none.
            If _editNotesFont <> value Then
                Dim fontValid As Font = FontUtilities.GetFontFromPropertyString(value)
                If Not fontValid Is Nothing Then
                    _editNotesFont = value
                    If _notesFont IsNot Nothing Then
                        _notesFont.Dispose()
                    End If
                    _notesFont = fontValid
                Else
                    If _notesFont IsNot Nothing Then
                        _editNotesFont = _notesFont.Name & ", " & _notesFont.Size & ", " & _notesFont.Style.ToString
                    Else
                        _editNotesFont = String.Empty
                    End If
                End If
            End If
        End Set
    End Property

    <Browsable(False)> _
    Public Property NotesFont As Font
        Get
            Return _notesFont
        End Get
        Set(value As Font)
            ' Storing a Font rebuilds the editable text from its name, size and style, for example
            ' "Name, 10, Bold"; Nothing gives an empty string.
            _notesFont = value
            If _notesFont IsNot Nothing Then
                _editNotesFont = _notesFont.Name & ", " & _notesFont.Size & ", " & _notesFont.Style.ToString
            Else
                _editNotesFont = String.Empty
            End If

        End Set
    End Property

    <Browsable(True)> _
    <Category("Notes")> _
    <DisplayName("Notes Color")> _
    <Description("Sets the color used to display the notes. Press the ellipsis button to display the color selection dialog.")> _
    Public Property NotesColor As Color = Color.Black

#End Region
#Region "Private Fields"
    Private _editNotesFont As String = String.Empty
    Private _notesFont As Font

#End Region
#Region "Constructor"

    ''' <summary>
    ''' Creates fresh layout, item and page-setting objects. The header, footer and title group
    ''' objects it has just made are disposed and then replaced by Clone results of the workspace's
    ''' default design properties. The notes font is a Font.Clone of the workspace's default
    ''' question font, and the notes color comes from the same default.
    ''' </summary>
    Public Sub New()
        Me.SolutionLayout = New DocumentLayoutProperties
        Me.MyQuestionItems = New DocumentQuestionItemProperties
        Me.MyDesignItems = New DocumentDesignItemProperties

        Me.PageSettings = New MyPageSettings
        Me.MyHeaderProperties = New HeaderProperties
        Me.MyFooterProperties = New FooterProperties
        Me.MyTitleGroupProperties = New TitleGroupProperties
        Me.MyHeaderProperties.Dispose()
        Me.MyFooterProperties.Dispose()
        Me.MyTitleGroupProperties.Dispose()
        Me.MyHeaderProperties = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentHeaderProperties.Clone, HeaderProperties)
        Me.MyFooterProperties = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentFooterProperties.Clone, FooterProperties)
        Me.MyTitleGroupProperties = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentTitleGroupProperties.Clone, TitleGroupProperties)
        Me.NotesFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Clone, Font)
        Me.NotesColor = RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Color

    End Sub

#End Region


#Region "Xml Writer"
    ''' <summary>
    ''' Wraps every property written by XmlUtilities in a SolutionOptions element; a Nothing writer
    ''' writes nothing and is returned as is.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As System.Xml.XmlWriter, ByVal extended As Boolean) As XmlWriter
        If Not writer Is Nothing Then
            writer.WriteStartElement("SolutionOptions")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function
    ''' <summary>
    ''' Hands the iterator to XmlUtilities to fill this instance's properties and reports True
    ''' whatever was read.
    ''' </summary>
    Public Function ReadProperties(ByVal myIterator As XPathNodeIterator, ByVal extended As Boolean) As Boolean
        XmlUtilities.ReadProperties(myIterator, Me)
        Return True
    End Function
    ''' <summary>
    ''' Takes the page settings, layout, item, header, footer and title group objects from a
    ''' DocumentProperties in place of the ones set by the constructor.
    ''' </summary>
    Public Sub TransferDocumentProperties(documentProperties As DocumentProperties)
        Me.PageSettings = documentProperties.PageSettings
        Me.SolutionLayout = documentProperties.DocumentLayout
        Me.MyQuestionItems = documentProperties.MyQuestionItems
        Me.MyDesignItems = documentProperties.MyDesignItems
        Me.MyHeaderProperties = documentProperties.MyHeaderProperties
        Me.MyFooterProperties = documentProperties.MyFooterProperties
        Me.MyTitleGroupProperties = documentProperties.MyTitleGroupProperties

    End Sub
#End Region


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposes each nested property object and the notes font when present; the disposedValue
        ' flag turns later calls into no-ops.
        If Not disposedValue Then
            If disposing Then
                If _solutionLayout IsNot Nothing Then
                    _solutionLayout.Dispose()
                End If
                If _myQuestionItems IsNot Nothing Then
                    _myQuestionItems.Dispose()
                End If
                If _myDesignItems IsNot Nothing Then
                    _myDesignItems.Dispose()
                End If
                If _myHeaderProperties IsNot Nothing Then
                    _myHeaderProperties.Dispose()
                End If
                If _myFooterProperties IsNot Nothing Then
                    _myFooterProperties.Dispose()
                End If
                If _myTitleGroupProperties IsNot Nothing Then
                    _myTitleGroupProperties.Dispose()
                End If
                If _notesFont IsNot Nothing Then
                    _notesFont.Dispose()
                End If
            End If
        End If
        disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
