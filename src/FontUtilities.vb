Imports System.Globalization

''' <summary>
''' Creating, describing and changing fonts. A font is described in text as "Name, Size, Style"
''' (for example "Arial, 12, Bold, Italic"), the form the property grid edits.
''' </summary>
Public Module FontUtilities

    Public Function GetInitialDefaultFont(ByVal size As Single) As Font
        Return New Font("Arial", size, FontStyle.Regular, GraphicsUnit.Point)
    End Function

    ''' <summary>
    ''' The generic sans-serif family, which has the regular, bold and italic styles.
    ''' </summary>
    Public Function GetFullStyleSansSerifFont(ByVal size As Single) As Font
        Return New Font(FontFamily.GenericSansSerif, size, FontStyle.Regular, GraphicsUnit.Point)
    End Function

    ''' <summary>
    ''' A clone of the default question font from the application settings.
    ''' </summary>
    Public Function AcquireDefaultDocumentFont() As Font
        Return CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Clone, Font)
    End Function

    Public Function GetFontClone(ByVal myFont As Font) As Font
        If myFont Is Nothing Then Return Nothing
        Return CType(myFont.Clone, Font)
    End Function

    ''' <summary>
    ''' "Name, Size, Style" with the size in points written in the invariant culture.
    ''' </summary>
    Public Function GetFontPropertyString(ByVal myFont As Font) As String
        Return myFont.Name & ", " & myFont.SizeInPoints.ToString(CultureInfo.InvariantCulture) & ", " & myFont.Style.ToString
    End Function

    ''' <summary>
    ''' Reads "Name, Size[pt][, Style]". Returns Nothing when the text has no name, no positive size
    ''' or an unknown style.
    ''' </summary>
    Public Function GetFontFromPropertyString(ByVal value As String) As Font
        If value Is Nothing Then Return Nothing
        Dim parts() As String = value.Split(","c)
        If parts.Length < 2 OrElse parts(0).Trim = String.Empty Then Return Nothing

        Dim sizeText As String = parts(1).Trim
        If sizeText.EndsWith("pt", StringComparison.OrdinalIgnoreCase) Then sizeText = sizeText.Substring(0, sizeText.Length - 2).Trim
        Dim size As Single
        If Not Single.TryParse(sizeText, NumberStyles.Float, CultureInfo.InvariantCulture, size) AndAlso
            Not Single.TryParse(sizeText, NumberStyles.Float, CultureInfo.CurrentCulture, size) Then Return Nothing
        If size <= 0 Then Return Nothing

        Dim style As FontStyle = FontStyle.Regular
        If parts.Length > 2 Then
            Dim styleText As String = String.Join(",", parts, 2, parts.Length - 2).Trim
            If styleText.StartsWith("style=", StringComparison.OrdinalIgnoreCase) Then styleText = styleText.Substring(6).Trim
            Try
                style = CType([Enum].Parse(GetType(FontStyle), styleText, True), FontStyle)
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End If

        Return GetSafeFont(parts(0).Trim, size, style)
    End Function

    ''' <summary>
    ''' Like GetFontFromPropertyString, but text that describes no font gives the initial default
    ''' font of 12 points.
    ''' </summary>
    Public Function GetFontFromString(ByVal value As String) As Font
        Dim result As Font = GetFontFromPropertyString(value)
        If result Is Nothing Then result = GetInitialDefaultFont(12)
        Return result
    End Function

    ''' <summary>
    ''' A font of the named family, or of the generic sans-serif family when that name is not
    ''' installed, in the nearest style the family has.
    ''' </summary>
    Public Function GetSafeFont(ByVal fontName As String, ByVal size As Single, ByVal style As FontStyle) As Font
        Dim family As FontFamily
        Try
            family = New FontFamily(fontName)
        Catch ex As ArgumentException
            family = FontFamily.GenericSansSerif
        End Try
        Return New Font(family, size, GetAvailableStyle(family, style), GraphicsUnit.Point)
    End Function

    ''' <summary>
    ''' The named font in the requested style, or in the nearest style its family has (some faces
    ''' exist only in bold or only in italic).
    ''' </summary>
    Public Function GetFontWithSafeStyle(ByVal fontName As String, ByVal size As Single, ByVal style As FontStyle) As Font
        Return GetSafeFont(fontName, size, style)
    End Function

    Private Function GetAvailableStyle(ByVal family As FontFamily, ByVal style As FontStyle) As FontStyle
        If family.IsStyleAvailable(style) Then Return style
        ' Underline and strikeout are drawn by the system and kept; only bold and italic vary.
        Dim decoration As FontStyle = style And (FontStyle.Underline Or FontStyle.Strikeout)
        For Each candidate As FontStyle In {FontStyle.Regular, FontStyle.Bold, FontStyle.Italic, FontStyle.Bold Or FontStyle.Italic}
            If family.IsStyleAvailable(candidate Or decoration) Then Return candidate Or decoration
        Next
        Return style
    End Function

    Public Function GetFontWithoutUnderline(ByVal myFont As Font) As Font
        Return New Font(myFont, myFont.Style And Not FontStyle.Underline)
    End Function

    ''' <summary>
    ''' The height from the baseline to the top of the font's cell, in pixels at 96 DPI.
    ''' </summary>
    Public Function GetFontAscentHeight(ByVal myFont As Font) As Integer
        Dim family As FontFamily = myFont.FontFamily
        Dim ascent As Integer = family.GetCellAscent(myFont.Style)
        Dim emHeight As Integer = family.GetEmHeight(myFont.Style)
        Return CInt(Math.Ceiling(myFont.SizeInPoints * 96 / 72 * ascent / emHeight))
    End Function

    ''' <summary>
    ''' The largest font used in the box (the box's own font when it holds no text). The selection
    ''' is restored afterwards.
    ''' </summary>
    Public Function GetMaxFont(ByVal myRichTextBox As RichTextBox) As Font
        Dim result As Font = myRichTextBox.Font
        Dim selectionStart As Integer = myRichTextBox.SelectionStart
        Dim selectionLength As Integer = myRichTextBox.SelectionLength

        myRichTextBox.Select(0, myRichTextBox.TextLength) ' not SelectAll, which on Mono selects nothing in a box without a handle
        If myRichTextBox.SelectionFont IsNot Nothing Then
            ' One font for the whole text.
            If myRichTextBox.TextLength > 0 Then result = myRichTextBox.SelectionFont
        Else
            For i As Integer = 0 To myRichTextBox.TextLength - 1
                myRichTextBox.Select(i, 1)
                Dim characterFont As Font = myRichTextBox.SelectionFont
                If characterFont IsNot Nothing AndAlso characterFont.SizeInPoints > result.SizeInPoints Then result = characterFont
            Next
        End If

        myRichTextBox.Select(selectionStart, selectionLength)
        Return result
    End Function

#Region "  Default font changes  "

    Public Function HasFontChange(ByVal myFontInfo As FontInfo) As Boolean
        Return myFontInfo.ApplyFace OrElse myFontInfo.ApplySize OrElse myFontInfo.ApplyStyle
    End Function

    Public Function HasColorChange(ByVal myFontInfo As FontInfo) As Boolean
        Return myFontInfo.ApplyColor
    End Function

    Public Function HasFontAndColorChange(ByVal myFontInfo As FontInfo) As Boolean
        Return HasFontChange(myFontInfo) OrElse HasColorChange(myFontInfo)
    End Function

    ''' <summary>
    ''' The current font with the face, size and style of the new font applied where asked. Raised
    ''' and lowered text (isSubscript) is set at two thirds of the new size, as the editor makes it.
    ''' </summary>
    Public Function GetFontChange(ByVal newFont As Font, ByVal currentFont As Font, ByVal applyFace As Boolean, ByVal applySize As Boolean, ByVal applyStyle As Boolean, ByVal isSubscript As Boolean) As Font
        If currentFont Is Nothing Then currentFont = newFont
        Dim fontName As String = If(applyFace, newFont.Name, currentFont.Name)
        Dim size As Single = currentFont.SizeInPoints
        If applySize Then size = If(isSubscript, newFont.SizeInPoints / 3 * 2, newFont.SizeInPoints)
        Dim style As FontStyle = If(applyStyle, newFont.Style, currentFont.Style)
        Return GetSafeFont(fontName, size, style)
    End Function

#End Region

End Module
