' Stand-in for Telerik UI for WinForms (which can't be had here): the colour dialog, its colour selector and the colour box element.
Imports Telerik.WinControls.UI

Namespace Telerik.WinControls

    Public Enum ColorPickerActiveMode
        Basic
        System
        Web
        Professional
    End Enum

    ''' <summary>Shows the colour dialog form and keeps the colour chosen in it.</summary>
    Public Class RadColorDialog
        Inherits Component

        Private ReadOnly m_form As New RadColorDialogForm()

        Public ReadOnly Property ColorDialogForm As RadColorDialogForm
            Get
                Return m_form
            End Get
        End Property

        Public Property SelectedColor As Color
            Get
                Return m_form.SelectedColor
            End Get
            Set(value As Color)
                m_form.SelectedColor = value
                m_form.OldColor = value
            End Set
        End Property

        Public Function ShowDialog() As DialogResult
            Return m_form.ShowDialog()
        End Function

        Public Function ShowDialog(owner As IWin32Window) As DialogResult
            Return m_form.ShowDialog(owner)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_form.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    ''' <summary>
    ''' Picks a colour: a palette of basic colours, the named web colours, a hexadecimal value
    ''' and (for custom colours) the system colour dialog. It shows the new colour beside the old.
    ''' </summary>
    Public Class RadColorSelector
        Inherits UserControl

        Private ReadOnly m_palette As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .Padding = New Padding(4)}
        Private ReadOnly m_web As New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
        Private ReadOnly m_bottom As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .AutoSize = True}
        Private ReadOnly m_hex As New TextBox() With {.Width = 70}
        Private ReadOnly m_custom As New Button() With {.Text = "Custom...", .AutoSize = True}
        Private ReadOnly m_newSwatch As New Panel() With {.Size = New Size(40, 22), .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly m_oldSwatch As New Panel() With {.Size = New Size(40, 22), .BorderStyle = BorderStyle.FixedSingle}
        Private m_color As Color = Color.Black
        Private m_updating As Boolean

        Public Sub New()
            Size = New Size(330, 250)
            For Each c In BasicColors()
                Dim swatch As New Button() With {.Size = New Size(24, 24), .BackColor = c, .FlatStyle = FlatStyle.Flat, .Margin = New Padding(2)}
                Dim chosen = c
                AddHandler swatch.Click, Sub(s, e) SelectedColor = chosen
                m_palette.Controls.Add(swatch)
            Next
            For Each known As KnownColor In [Enum].GetValues(GetType(KnownColor))
                Dim c = Color.FromKnownColor(known)
                If Not c.IsSystemColor AndAlso c.A = 255 Then m_web.Items.Add(c.Name)
            Next
            AddHandler m_web.SelectedIndexChanged, Sub(s, e) If Not m_updating AndAlso m_web.SelectedItem IsNot Nothing Then SelectedColor = Color.FromName(CStr(m_web.SelectedItem))
            AddHandler m_hex.Leave, AddressOf Hex_Leave
            AddHandler m_hex.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Hex_Leave(s, e)
            AddHandler m_custom.Click, AddressOf Custom_Click
            m_bottom.Controls.AddRange({New Label() With {.Text = "Hex:", .AutoSize = True, .Margin = New Padding(3, 6, 0, 0)}, m_hex, m_custom,
                                        New Label() With {.Text = "New/Old:", .AutoSize = True, .Margin = New Padding(3, 6, 0, 0)}, m_newSwatch, m_oldSwatch})
            Controls.Add(m_palette)
            Controls.Add(m_web)
            Controls.Add(m_bottom)
            ShowColor()
        End Sub

        ''' <summary>Eight hues and grey, each in six shades from light to dark.</summary>
        Private Shared Iterator Function BasicColors() As IEnumerable(Of Color)
            Dim hues = {0, 30, 60, 120, 180, 210, 270, 300}
            For Each lightness In {0.9, 0.75, 0.6, 0.45, 0.3, 0.15}
                Dim grey = CInt(lightness * 255)
                Yield Color.FromArgb(grey, grey, grey)
                For Each hue In hues
                    Yield FromHsl(hue, 0.8, lightness)
                Next
            Next
        End Function

        Private Shared Function FromHsl(hue As Double, saturation As Double, lightness As Double) As Color
            Dim c = (1 - Math.Abs(2 * lightness - 1)) * saturation
            Dim x = c * (1 - Math.Abs((hue / 60) Mod 2 - 1))
            Dim m = lightness - c / 2
            Dim r, g, b As Double
            Select Case CInt(Math.Floor(hue / 60)) Mod 6
                Case 0 : r = c : g = x
                Case 1 : r = x : g = c
                Case 2 : g = c : b = x
                Case 3 : g = x : b = c
                Case 4 : r = x : b = c
                Case Else : r = c : b = x
            End Select
            Return Color.FromArgb(CInt((r + m) * 255), CInt((g + m) * 255), CInt((b + m) * 255))
        End Function

        Public Property SelectedColor As Color
            Get
                Return m_color
            End Get
            Set(value As Color)
                m_color = value
                ShowColor()
            End Set
        End Property

        Public Property OldColor As Color
            Get
                Return m_oldSwatch.BackColor
            End Get
            Set(value As Color)
                m_oldSwatch.BackColor = value
            End Set
        End Property

        Public Property ShowBasicColors As Boolean
            Get
                Return m_palette.Visible
            End Get
            Set(value As Boolean)
                m_palette.Visible = value
            End Set
        End Property

        Public Property ShowWebColors As Boolean
            Get
                Return m_web.Visible
            End Get
            Set(value As Boolean)
                m_web.Visible = value
            End Set
        End Property

        Public Property ShowHEXColorValue As Boolean
            Get
                Return m_hex.Visible
            End Get
            Set(value As Boolean)
                m_hex.Visible = value
            End Set
        End Property

        Public Property ShowCustomColors As Boolean
            Get
                Return m_custom.Visible
            End Get
            Set(value As Boolean)
                m_custom.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' In this stub these four properties only store the value they are given, and nothing on
        ''' screen reads them, so setting them changes nothing the user sees. In Telerik UI for
        ''' WinForms they show or hide the System and Professional colour tabs, turn on picking a
        ''' colour from the screen, and choose which tab of the selector is open.
        ''' </summary>
        Public Property ShowSystemColors As Boolean
        Public Property ShowProfessionalColors As Boolean
        Public Property AllowColorPickFromScreen As Boolean
        Public Property ActiveMode As ColorPickerActiveMode

        Private Sub ShowColor()
            m_updating = True
            m_newSwatch.BackColor = m_color
            m_hex.Text = String.Format("{0:X2}{1:X2}{2:X2}", m_color.R, m_color.G, m_color.B)
            m_web.SelectedItem = If(m_color.IsNamedColor, m_color.Name, Nothing)
            m_updating = False
        End Sub

        Private Sub Hex_Leave(sender As Object, e As EventArgs)
            Dim value As Integer
            If Integer.TryParse(m_hex.Text.TrimStart("#"c), Globalization.NumberStyles.HexNumber, Nothing, value) Then
                SelectedColor = Color.FromArgb(255, Color.FromArgb(value))
            Else
                ShowColor()
            End If
        End Sub

        Private Sub Custom_Click(sender As Object, e As EventArgs)
            Using dialog As New ColorDialog() With {.Color = m_color, .FullOpen = True}
                If dialog.ShowDialog(Me) = DialogResult.OK Then SelectedColor = dialog.Color
            End Using
        End Sub
    End Class

    ''' <summary>The form of the colour dialog: a colour selector with OK and Cancel.</summary>
    Public Class RadColorDialogForm
        Inherits Form

        Private ReadOnly m_selector As New RadColorSelector() With {.Dock = DockStyle.Fill}

        Public Sub New()
            Text = "Color"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(340, 290)
            Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
            Dim cancel As New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
            buttons.Controls.Add(cancel)
            buttons.Controls.Add(ok)
            Controls.Add(m_selector)
            Controls.Add(buttons)
            AcceptButton = ok
            CancelButton = cancel
        End Sub

        Public ReadOnly Property RadColorSelector As RadColorSelector
            Get
                Return m_selector
            End Get
        End Property

        Public Property SelectedColor As Color
            Get
                Return m_selector.SelectedColor
            End Get
            Set(value As Color)
                m_selector.SelectedColor = value
            End Set
        End Property

        Public Property OldColor As Color
            Get
                Return m_selector.OldColor
            End Get
            Set(value As Color)
                m_selector.OldColor = value
            End Set
        End Property

        Public Property ShowBasicColors As Boolean
            Get
                Return m_selector.ShowBasicColors
            End Get
            Set(value As Boolean)
                m_selector.ShowBasicColors = value
            End Set
        End Property

        Public Property ShowWebColors As Boolean
            Get
                Return m_selector.ShowWebColors
            End Get
            Set(value As Boolean)
                m_selector.ShowWebColors = value
            End Set
        End Property

        Public Property ShowHEXColorValue As Boolean
            Get
                Return m_selector.ShowHEXColorValue
            End Get
            Set(value As Boolean)
                m_selector.ShowHEXColorValue = value
            End Set
        End Property

        Public Property ShowCustomColors As Boolean
            Get
                Return m_selector.ShowCustomColors
            End Get
            Set(value As Boolean)
                m_selector.ShowCustomColors = value
            End Set
        End Property

        Public Property ShowSystemColors As Boolean
            Get
                Return m_selector.ShowSystemColors
            End Get
            Set(value As Boolean)
                m_selector.ShowSystemColors = value
            End Set
        End Property

        Public Property ShowProfessionalColors As Boolean
            Get
                Return m_selector.ShowProfessionalColors
            End Get
            Set(value As Boolean)
                m_selector.ShowProfessionalColors = value
            End Set
        End Property

        Public Property AllowColorPickFromScreen As Boolean
            Get
                Return m_selector.AllowColorPickFromScreen
            End Get
            Set(value As Boolean)
                m_selector.AllowColorPickFromScreen = value
            End Set
        End Property

        Public Property ActiveMode As ColorPickerActiveMode
            Get
                Return m_selector.ActiveMode
            End Get
            Set(value As ColorPickerActiveMode)
                m_selector.ActiveMode = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A colour value with a swatch, its hexadecimal text and a button that opens the colour
    ''' dialog (ColorDialog) to change it.
    ''' </summary>
    Public Class RadColorBoxElement
        Inherits RadEditorElement

        Private ReadOnly m_dialog As New RadColorDialog()
        Private ReadOnly m_box As New Panel() With {.Height = 22}
        Private ReadOnly m_swatch As New Panel() With {.Dock = DockStyle.Left, .Width = 22, .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly m_text As New Label() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly m_button As New Button() With {.Dock = DockStyle.Right, .Width = 24, .Text = "..."}
        Private m_value As Color = Color.Empty

        Public Event ValueChanged As EventHandler

        Public Sub New()
            m_box.Controls.Add(m_text)
            m_box.Controls.Add(m_swatch)
            m_box.Controls.Add(m_button)
            AddHandler m_button.Click, Sub(s, e) ShowDialog()
        End Sub

        Public ReadOnly Property ColorDialog As RadColorDialog
            Get
                Return m_dialog
            End Get
        End Property

        Public Overrides ReadOnly Property EditorControl As Control
            Get
                Return m_box
            End Get
        End Property

        Public Property Value As Color
            Get
                Return m_value
            End Get
            Set(value As Color)
                m_value = value
                m_swatch.BackColor = value
                m_text.Text = If(value.IsNamedColor, value.Name, String.Format("{0}, {1}, {2}", value.R, value.G, value.B))
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Opens the colour dialog on the value; OK takes the chosen colour.</summary>
        Public Function ShowDialog() As DialogResult
            m_dialog.SelectedColor = m_value
            Dim result = m_dialog.ShowDialog(m_box.FindForm())
            If result = DialogResult.OK Then Value = m_dialog.SelectedColor
            Return result
        End Function

        Public Overrides Sub Dispose()
            m_dialog.Dispose()
            m_box.Dispose()
            MyBase.Dispose()
        End Sub
    End Class

    Public Class RadColorPickerEditorElement
        Inherits RadColorBoxElement
    End Class

End Namespace
