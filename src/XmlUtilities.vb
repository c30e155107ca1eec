Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.XPath

''' <summary>
''' Writes and reads the public properties of an object by reflection, one child element per
''' property named after it, holding the value as text. Only properties that can be both read and
''' set, that carry no XmlIgnore and whose type has a text form here (strings, Booleans, numbers,
''' enumerations, colours, fonts and images) take part; every other property is skipped on both
''' sides, so nested objects write and read themselves. Reading sets only the properties whose
''' element is present, in the order of the file.
''' </summary>
Public Module XmlUtilities

#Region "  Write and read properties  "

    Public Function IsValidWriter(ByVal writer As XmlWriter) As Boolean
        Return writer IsNot Nothing AndAlso writer.WriteState <> WriteState.Closed AndAlso writer.WriteState <> WriteState.Error
    End Function

    ''' <summary>
    ''' With a prefix the values are wrapped in an element of that name; with String.Empty they are
    ''' written into the element that is open. An invalid writer is returned with nothing written.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlWriter, ByVal myObject As Object, ByVal prefix As String) As XmlWriter
        If Not IsValidWriter(writer) OrElse myObject Is Nothing Then Return writer

        If Not String.IsNullOrEmpty(prefix) Then writer.WriteStartElement(prefix)
        For Each myProperty As PropertyInfo In GetXmlProperties(myObject.GetType)
            writer.WriteElementString(GetElementName(myProperty), GetValueText(myProperty.GetValue(myObject, Nothing)))
        Next
        If Not String.IsNullOrEmpty(prefix) Then writer.WriteEndElement()

        Return writer
    End Function

    ''' <summary>
    ''' Reads the child elements of the iterator's current element. The iterator is not moved.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal myObject As Object)
        If iterator Is Nothing OrElse myObject Is Nothing Then Exit Sub
        ReadElementValues(iterator.Current, myObject)
    End Sub

    ''' <summary>
    ''' Reads the first child element of the iterator's current element whose local name is prefix,
    ''' in whatever namespace it was written. Nothing is read when there is no such element.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal myObject As Object, ByVal prefix As String)
        If iterator Is Nothing OrElse myObject Is Nothing Then Exit Sub
        If String.IsNullOrEmpty(prefix) Then
            ReadElementValues(iterator.Current, myObject)
            Exit Sub
        End If

        Dim child As XPathNavigator = iterator.Current.Clone
        If Not child.MoveToFirstChild() Then Exit Sub
        Do
            If child.NodeType = XPathNodeType.Element AndAlso child.LocalName = prefix Then
                ReadElementValues(child, myObject)
                Exit Sub
            End If
        Loop While child.MoveToNext()
    End Sub

    Private Sub ReadElementValues(ByVal element As XPathNavigator, ByVal myObject As Object)
        Dim properties As New Dictionary(Of String, PropertyInfo)
        For Each myProperty As PropertyInfo In GetXmlProperties(myObject.GetType)
            properties(GetElementName(myProperty)) = myProperty
        Next

        Dim child As XPathNavigator = element.Clone
        If Not child.MoveToFirstChild() Then Exit Sub
        Do
            Dim myProperty As PropertyInfo = Nothing
            If child.NodeType = XPathNodeType.Element AndAlso properties.TryGetValue(child.LocalName, myProperty) Then
                Dim value As Object = Nothing
                If TryGetValueFromText(child.Value, myProperty.PropertyType, value) Then
                    myProperty.SetValue(myObject, value, Nothing)
                End If
            End If
        Loop While child.MoveToNext()
    End Sub

    ''' <summary>
    ''' The properties taking part, most derived first, each name once.
    ''' </summary>
    Private Function GetXmlProperties(ByVal myType As Type) As List(Of PropertyInfo)
        Dim result As New List(Of PropertyInfo)
        Dim names As New HashSet(Of String)
        For Each myProperty As PropertyInfo In myType.GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            If myProperty.GetIndexParameters.Length = 0 AndAlso
                myProperty.GetGetMethod() IsNot Nothing AndAlso myProperty.GetSetMethod() IsNot Nothing AndAlso
                Not Attribute.IsDefined(myProperty, GetType(XmlIgnoreAttribute)) AndAlso
                IsTextType(myProperty.PropertyType) AndAlso names.Add(myProperty.Name) Then
                result.Add(myProperty)
            End If
        Next
        Return result
    End Function

    Private Function GetElementName(ByVal myProperty As PropertyInfo) As String
        Dim elementAttribute = CType(Attribute.GetCustomAttribute(myProperty, GetType(XmlElementAttribute)), XmlElementAttribute)
        If elementAttribute IsNot Nothing AndAlso Not String.IsNullOrEmpty(elementAttribute.ElementName) Then Return elementAttribute.ElementName
        Return myProperty.Name
    End Function

    Private Function IsTextType(ByVal myType As Type) As Boolean
        Return myType Is GetType(String) OrElse myType.IsPrimitive OrElse myType Is GetType(Decimal) OrElse myType.IsEnum OrElse
            myType Is GetType(Color) OrElse myType Is GetType(Font) OrElse GetType(Image).IsAssignableFrom(myType)
    End Function

    Private Function GetValueText(ByVal value As Object) As String
        If value Is Nothing Then Return String.Empty
        If TypeOf value Is Color Then Return GetColorValue(CType(value, Color))
        If TypeOf value Is Font Then Return FontUtilities.GetFontPropertyString(CType(value, Font))
        If TypeOf value Is Image Then Return ImageUtilities.ImageToBase64String(CType(value, Image))
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' False when the text is no value of the type; the property then keeps its value. Empty text
    ''' gives Nothing for a font or an image, as a Nothing font or image is written empty.
    ''' </summary>
    Private Function TryGetValueFromText(ByVal text As String, ByVal myType As Type, ByRef value As Object) As Boolean
        If myType Is GetType(String) Then
            value = text
        ElseIf myType Is GetType(Color) Then
            value = GetColorFromValue(text)
        ElseIf myType Is GetType(Font) Then
            value = FontUtilities.GetFontFromPropertyString(text)
            Return value IsNot Nothing OrElse text.Trim = String.Empty
        ElseIf GetType(Image).IsAssignableFrom(myType) Then
            value = ImageUtilities.ImageFromBase64String(text)
            Return value IsNot Nothing OrElse text.Trim = String.Empty
        ElseIf myType Is GetType(Boolean) Then
            Dim result As Boolean
            If Boolean.TryParse(text.Trim, result) Then
                value = result
            Else
                value = GetBooleanFromYesNo(text)
            End If
        ElseIf myType.IsEnum Then
            Try
                value = [Enum].Parse(myType, text.Trim, True)
            Catch ex As ArgumentException
                Return False
            End Try
        Else
            Try
                value = Convert.ChangeType(text.Trim, myType, CultureInfo.InvariantCulture)
            Catch ex As FormatException
                Return False
            Catch ex As OverflowException
                Return False
            End Try
        End If
        Return True
    End Function

#End Region

#Region "  Values  "

    ''' <summary>
    ''' The inside of Color.ToString: a known colour by name ("Red"), any other by its components
    ''' ("A=255, R=1, G=2, B=3"), and "Empty" for Color.Empty.
    ''' </summary>
    Private Function GetColorValue(ByVal myColor As Color) As String
        If myColor.IsEmpty Then Return "Empty"
        If myColor.IsKnownColor Then Return myColor.Name
        Return String.Format(CultureInfo.InvariantCulture, "A={0}, R={1}, G={2}, B={3}", myColor.A, myColor.R, myColor.G, myColor.B)
    End Function

    ''' <summary>
    ''' Strips the "Color [...]" wrapper that a colour's ToString puts around its value, as older
    ''' files stored it. Text without the wrapper comes back trimmed.
    ''' </summary>
    Public Function GetShortColorValue(ByVal value As String) As String
        Dim result As String = value.Trim
        If result.StartsWith("Color [", StringComparison.OrdinalIgnoreCase) AndAlso result.EndsWith("]") Then
            result = result.Substring(7, result.Length - 8).Trim
        End If
        Return result
    End Function

    ''' <summary>
    ''' Reads a colour name, "A=.., R=.., G=.., B=.." components, "R, G, B" or "A, R, G, B"
    ''' numbers, or an HTML "#RRGGBB" value. Empty text, "Empty" or an unknown name give
    ''' Color.Empty.
    ''' </summary>
    Public Function GetColorFromValue(ByVal value As String) As Color
        Dim text As String = GetShortColorValue(value)
        If text = String.Empty OrElse text.Equals("Empty", StringComparison.OrdinalIgnoreCase) Then Return Color.Empty

        If text.StartsWith("#") Then
            Try
                Return ColorTranslator.FromHtml(text)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentException
                Return Color.Empty
            End Try
        End If

        If text.Contains(",") Then
            Dim components As New Dictionary(Of String, Integer)
            Dim numbers As New List(Of Integer)
            For Each part As String In text.Split(","c)
                Dim pair() As String = part.Split("="c)
                Dim number As Integer
                If Not Integer.TryParse(pair(pair.Length - 1).Trim, NumberStyles.Integer, CultureInfo.InvariantCulture, number) Then Return Color.Empty
                number = Math.Max(0, Math.Min(255, number))
                If pair.Length = 2 Then components(pair(0).Trim.ToUpperInvariant) = number
                numbers.Add(number)
            Next
            If components.Count > 0 Then
                Dim alpha As Integer = 255
                If components.ContainsKey("A") Then alpha = components("A")
                Return Color.FromArgb(alpha, GetComponent(components, "R"), GetComponent(components, "G"), GetComponent(components, "B"))
            End If
            If numbers.Count = 3 Then Return Color.FromArgb(numbers(0), numbers(1), numbers(2))
            If numbers.Count = 4 Then Return Color.FromArgb(numbers(0), numbers(1), numbers(2), numbers(3))
            Return Color.Empty
        End If

        Dim namedColor As Color = Color.FromName(text)
        If namedColor.IsKnownColor Then Return namedColor
        Return Color.Empty
    End Function

    Private Function GetComponent(ByVal components As Dictionary(Of String, Integer), ByVal name As String) As Integer
        Dim result As Integer
        components.TryGetValue(name, result)
        Return result
    End Function

    ''' <summary>
    ''' Turns a font as older files stored it, either its ToString ("[Font: Name=Arial, Size=12,
    ''' ...]") or the font converter's text ("Arial, 12pt, style=Bold, Italic"), into the
    ''' "Name, Size, Style" form that FontUtilities.GetFontFromString reads.
    ''' </summary>
    Public Function GetShortFontValue(ByVal value As String) As String
        Dim text As String = value.Trim
        Dim name As String = String.Empty
        Dim size As String = String.Empty
        Dim style As String = FontStyle.Regular.ToString

        If text.StartsWith("[Font:", StringComparison.OrdinalIgnoreCase) Then
            For Each part As String In text.Substring(6).TrimEnd("]"c).Split(","c)
                Dim pair() As String = part.Split("="c)
                If pair.Length <> 2 Then Continue For
                Select Case pair(0).Trim.ToUpperInvariant
                    Case "NAME" : name = pair(1).Trim
                    Case "SIZE" : size = pair(1).Trim
                    Case "STYLE" : style = pair(1).Trim
                End Select
            Next
        Else
            Dim parts() As String = text.Split(","c)
            If parts.Length < 2 Then Return text
            name = parts(0).Trim
            size = parts(1).Trim
            If size.EndsWith("pt", StringComparison.OrdinalIgnoreCase) Then size = size.Substring(0, size.Length - 2).Trim
            If parts.Length > 2 Then
                style = String.Join(",", parts, 2, parts.Length - 2).Trim
                If style.StartsWith("style=", StringComparison.OrdinalIgnoreCase) Then style = style.Substring(6).Trim
            End If
        End If

        Return name & ", " & size & ", " & style
    End Function

    ''' <summary>
    ''' "Yes" and "True", in any letter case, give True; anything else False.
    ''' </summary>
    Public Function GetBooleanFromYesNo(ByVal value As String) As Boolean
        If value Is Nothing Then Return False
        Dim text As String = value.Trim
        Return text.Equals("Yes", StringComparison.OrdinalIgnoreCase) OrElse text.Equals("True", StringComparison.OrdinalIgnoreCase)
    End Function

#End Region

#Region "  Documents  "

    ''' <summary>
    ''' Loads the XML file. Returns Nothing when it cannot be read or is not well-formed XML, after a
    ''' warning when showMessage is True.
    ''' </summary>
    Public Function GetNewXmlDocumentForRead(ByVal filePath As String, ByVal showMessage As Boolean) As XmlDocument
        Dim reason As String
        Try
            Dim document As New XmlDocument
            document.Load(filePath)
            Return document
        Catch ex As XmlException
            reason = ex.Message
        Catch ex As IOException
            reason = ex.Message
        Catch ex As UnauthorizedAccessException
            reason = ex.Message
        Catch ex As ArgumentException
            reason = ex.Message
        Catch ex As NotSupportedException
            reason = ex.Message
        End Try
        If showMessage Then Utilities.ShowWarningMessage("The file " & filePath & " could not be read. Reason: " & reason)
        Return Nothing
    End Function

#End Region

End Module
