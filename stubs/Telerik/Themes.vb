' Stand-in for Telerik UI for WinForms (which can't be had here): themes, their style repositories and the service that finds them.
Namespace Telerik.WinControls

    ''' <summary>A property a style repository sets, and its value.</summary>
    Public Class PropertySetting
        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public ReadOnly Property Name As String
        Public Property Value As Object
    End Class

    ''' <summary>A named set of property settings a theme shares between its styles.</summary>
    Public Class StyleRepository
        Public Sub New(key As String, ParamArray settings As PropertySetting())
            Me.Key = key
            Me.Settings.AddRange(settings)
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Settings As New List(Of PropertySetting)()
    End Class

    ''' <summary>A theme: its name and its repositories.</summary>
    Public Class Theme
        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Repositories As New List(Of StyleRepository)()

        ''' <summary>The repository with that key, or Nothing.</summary>
        Public Function FindRepository(key As String) As StyleRepository
            Return Repositories.FirstOrDefault(Function(r) r.Key = key)
        End Function
    End Class

    ''' <summary>
    ''' Holds the themes by name. The Fluent themes come built in, each made from its accent
    ''' colour: AccentPressedFill (a darker back colour) and AccentHoverForeColor (the accent).
    ''' </summary>
    Public NotInheritable Class ThemeResolutionService
        Private Shared ReadOnly s_themes As New Dictionary(Of String, Theme)(StringComparer.OrdinalIgnoreCase)

        Shared Sub New()
            AddAccentTheme("Fluent", Color.FromArgb(0, 120, 215))
            AddAccentTheme("FluentBlue", Color.FromArgb(0, 84, 147))
            AddAccentTheme("FluentGreen", Color.FromArgb(16, 124, 65))
            AddAccentTheme("FluentPurple", Color.FromArgb(128, 57, 123))
            AddAccentTheme("FluentOrange", Color.FromArgb(202, 80, 16))
            AddAccentTheme("FluentStone", Color.FromArgb(122, 117, 116))
            AddAccentTheme("FluentFog2", Color.FromArgb(104, 118, 138))
        End Sub

        Private Sub New()
        End Sub

        Private Shared Sub AddAccentTheme(name As String, accent As Color)
            Dim theme As New Theme(name)
            Dim pressed = Color.FromArgb(accent.R * 3 \ 4, accent.G * 3 \ 4, accent.B * 3 \ 4)
            theme.Repositories.Add(New StyleRepository("AccentPressedFill", New PropertySetting("BackColor", pressed)))
            theme.Repositories.Add(New StyleRepository("AccentHoverForeColor", New PropertySetting("ForeColor", accent)))
            RegisterTheme(theme)
        End Sub

        Public Shared Sub RegisterTheme(theme As Theme)
            s_themes(theme.Name) = theme
        End Sub

        ''' <summary>The theme with that name, or Nothing.</summary>
        Public Shared Function GetTheme(name As String) As Theme
            Dim theme As Theme = Nothing
            s_themes.TryGetValue(name, theme)
            Return theme
        End Function
    End Class

End Namespace
