' Stand-in for Telerik UI for WinForms (which can't be had here): screen tips and the behaviour that presents them.

Namespace Telerik.WinControls

    ''' <summary>
    ''' The behaviour of a control: it presents the screen tips of its items in a small form of its
    ''' own (the screen presenter), near the mouse.
    ''' </summary>
    Public Class ComponentBehavior
        Private ReadOnly m_owner As Control
        Private m_presenter As ScreenTipPresenterForm

        Public Sub New(owner As Control)
            m_owner = owner
        End Sub

        Protected ReadOnly Property ScreenPresenter As Form
            Get
                If m_presenter Is Nothing Then
                    m_presenter = New ScreenTipPresenterForm()
                End If
                Return m_presenter
            End Get
        End Property

        ''' <summary>Shows a screen tip below the mouse, after the given delay.</summary>
        Public Sub ShowScreenTip(tip As RadScreenTipElement, delay As Integer)
            Dim presenter = DirectCast(ScreenPresenter, ScreenTipPresenterForm)
            presenter.ShowTip(m_owner, tip, delay)
        End Sub

        Public Sub HideScreenTip()
            If m_presenter IsNot Nothing Then m_presenter.HideTip()
        End Sub

        Public Sub Dispose()
            If m_presenter IsNot Nothing Then m_presenter.Dispose()
        End Sub
    End Class

    ''' <summary>A borderless form that shows a screen tip's caption and text.</summary>
    Friend Class ScreenTipPresenterForm
        Inherits Form

        Private ReadOnly m_timer As New Timer()
        Private m_tip As RadScreenTipElement
        Private m_owner As Control

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            BackColor = SystemColors.Info
            ForeColor = SystemColors.InfoText
            AddHandler m_timer.Tick, AddressOf Timer_Tick
        End Sub

        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return True
            End Get
        End Property

        Public Sub ShowTip(owner As Control, tip As RadScreenTipElement, delay As Integer)
            Dim ownerForm = owner.FindForm()
            If ownerForm IsNot Nothing AndAlso ownerForm IsNot Me.Owner Then Me.Owner = ownerForm
            m_tip = tip
            m_owner = owner
            m_timer.Stop()
            m_timer.Interval = Math.Max(1, delay)
            m_timer.Start()
        End Sub

        Public Sub HideTip()
            m_timer.Stop()
            Hide()
        End Sub

        ''' <summary>The caption (bold, may be empty) and the main text of a tip.</summary>
        Private Shared Sub GetTexts(tip As RadScreenTipElement, ByRef caption As String, ByRef text As String)
            Dim office = TryCast(tip, UI.RadOffice2007ScreenTipElement)
            If office IsNot Nothing Then
                caption = office.CaptionLabel.Text
                text = office.MainTextLabel.Text
            Else
                caption = String.Empty
                text = tip.Text
            End If
        End Sub

        Private Function LayoutTip(g As Graphics, ByRef captionRect As Rectangle, ByRef textRect As Rectangle) As Size
            Dim caption As String = Nothing, text As String = Nothing
            GetTexts(m_tip, caption, text)
            Dim maxWidth = If(m_tip.MaxSize.Width > 0, m_tip.MaxSize.Width, 400)
            Using bold As New Font(m_tip.Font, FontStyle.Bold)
                Dim captionSize = If(String.IsNullOrEmpty(caption), Size.Empty,
                                     TextRenderer.MeasureText(g, caption, bold, New Size(maxWidth, 0), TextFormatFlags.WordBreak))
                Dim textSize = If(String.IsNullOrEmpty(text), Size.Empty,
                                  TextRenderer.MeasureText(g, text, m_tip.Font, New Size(maxWidth, 0), TextFormatFlags.WordBreak))
                captionRect = New Rectangle(6, 6, captionSize.Width, captionSize.Height)
                textRect = New Rectangle(6, captionRect.Bottom + If(captionSize.IsEmpty, 0, 6), textSize.Width, textSize.Height)
                Return New Size(Math.Max(captionSize.Width, textSize.Width) + 12, textRect.Bottom + 6)
            End Using
        End Function

        Private Sub Timer_Tick(sender As Object, e As EventArgs)
            m_timer.Stop()
            If m_tip Is Nothing OrElse Not m_owner.Enabled Then Return
            Dim captionRect, textRect As Rectangle
            Using g = CreateGraphics()
                ClientSize = LayoutTip(g, captionRect, textRect)
            End Using
            Location = Cursor.Position + New Size(0, 20)
            ' Mono takes the focus from the owner's form to a form it shows; a tip must leave it.
            Dim focused As Control = m_owner.FindForm()
            While TypeOf focused Is ContainerControl AndAlso DirectCast(focused, ContainerControl).ActiveControl IsNot Nothing
                focused = DirectCast(focused, ContainerControl).ActiveControl
            End While
            Show()
            If focused IsNot Nothing AndAlso Not focused.Focused Then focused.Focus()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_tip IsNot Nothing Then
                Dim caption As String = Nothing, text As String = Nothing
                GetTexts(m_tip, caption, text)
                Dim captionRect, textRect As Rectangle
                LayoutTip(e.Graphics, captionRect, textRect)
                Using bold As New Font(m_tip.Font, FontStyle.Bold)
                    TextRenderer.DrawText(e.Graphics, caption, bold, captionRect, ForeColor, TextFormatFlags.WordBreak)
                End Using
                TextRenderer.DrawText(e.Graphics, text, m_tip.Font, textRect, ForeColor, TextFormatFlags.WordBreak)
            End If
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    ''' <summary>A screen tip with a caption above a main text.</summary>
    Public Class RadOffice2007ScreenTipElement
        Inherits RadScreenTipElement

        Private ReadOnly m_caption As New RadLabelElement()
        Private ReadOnly m_mainText As New RadLabelElement()
        Private ReadOnly m_footer As New RadLabelElement()

        Public Sub New()
            Children.Add(m_caption)
            Children.Add(m_mainText)
            Children.Add(m_footer)
            m_mainText.TextWrap = True
        End Sub

        Public ReadOnly Property CaptionLabel As RadLabelElement
            Get
                Return m_caption
            End Get
        End Property

        Public ReadOnly Property MainTextLabel As RadLabelElement
            Get
                Return m_mainText
            End Get
        End Property

        ''' <summary>
        ''' Only stored in this stub: nothing shown reads it, and a shown tip is still sized from
        ''' its measured caption and text, wrapped at MaxSize.Width or at 400 pixels when that width
        ''' is not positive. In Telerik UI for WinForms, setting it to True lets the tip keep a size
        ''' given by hand instead.
        ''' </summary>
        Public Property EnableCustomSize As Boolean

        ''' <summary>The caption and the main text, one under the other.</summary>
        Public Overrides Property Text As String
            Get
                If String.IsNullOrEmpty(m_caption.Text) Then Return m_mainText.Text
                If String.IsNullOrEmpty(m_mainText.Text) Then Return m_caption.Text
                Return m_caption.Text & Environment.NewLine & m_mainText.Text
            End Get
            Set(value As String)
                m_mainText.Text = value
            End Set
        End Property
    End Class

End Namespace
