Imports Telerik.WinControls.UI.Localization

''' <summary>
''' The grid strings of the reference editor: its new row invites adding a reference. Every other
''' string is the grid's own.
''' </summary>
Public Class ReferencesGridViewLocalizationProvider
    Inherits RadGridLocalizationProvider

    Public Overrides Function GetLocalizedString(id As String) As String
        If id = RadGridStringId.AddNewRowString Then Return "Click here to add a new reference."
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
