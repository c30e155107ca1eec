Imports System.Xml.Serialization

''' <summary>
''' Base Dispose releases only ElementNumberLabel.
''' </summary>
Public MustInherit Class AnswerSheetElement
  Implements IDisposable

  Public Property ElementNumberLabel As MyLabel
  Public Property Index As Integer
  Public Property Key As String = String.Empty
  Public Property Width As Decimal
  Public Property Height As Decimal
  Public Property AnswerLinesVisible As Boolean
  Public Property IsRightToLeft As Boolean
  ''' <summary>
  ''' XmlSerializer neither writes nor reads this, so a deserialized element has it False.
  ''' </summary>
  <XmlIgnore>
  Public Property IsEvaluationItem As Boolean

#Region "IDisposable Support"
  Private disposedValue As Boolean ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        If ElementNumberLabel IsNot Nothing Then ElementNumberLabel.Dispose()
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
#End Region

  ''' <summary>
  ''' With no body this returns 0 unless overridden.
  ''' </summary>
  Friend Overridable Function GetFirstLineHeight() As Decimal

  End Function

  Friend Overridable Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

    ' The base returns Nothing instead of a column. AnswerSheetChoiceElement overrides it.
    Return Nothing
  End Function


End Class
