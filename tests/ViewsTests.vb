Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The document, answer sheet and solution views over their containers. They share the layout's
''' settings and measuring boxes, so they run with the layout tests, not beside them.
''' </summary>
<Xunit.Collection("Layout")>
Public Class ViewsTests

    Private Shared Function MultipleChoice(number As Integer, correct As Integer, ParamArray choices() As String) As ItemMultipleChoice
        Dim item As New ItemMultipleChoice With {.TextString1 = "Question " & number, .QuestionNumber = CStr(number), .MarksValue = 1}
        For i As Integer = 0 To choices.Length - 1
            item.Choices.Add(New ChoiceItem With {.TextString = choices(i), .SelectedKey = (i = correct)})
        Next
        Return item
    End Function

    ''' <summary>
    ''' Checks that a change to the Columns property, made through the property grid's own path,
    ''' rebuilds the document and raises one change event.
    ''' </summary>
    <Fact>
    Public Sub ColumnsChangedInTheDocumentViewsGridRebuildTheLayout()
        ' Two one-mark items, keyed on "a" (index 0) and "d" (index 1), so the document has real
        ' content to lay out again.
        Dim items As New TestItemCollection From {MultipleChoice(1, 0, "a", "b"), MultipleChoice(2, 1, "c", "d")}
        Using view As New UDocumentView
            Dim changed As Integer
            ' The handler is attached before CreateView, so the count of exactly one below also
            ' shows that CreateView raised no change event.
            AddHandler view.OnDocumentChanged, Sub(sender, e) changed += 1
            view.CreateView(items, False, 1)
            Assert.True(view.IsCreated)
            ' A single column on the first page before the change means the later count of two can
            ' only come from the property change.
            Assert.Equal(1, view.MyDocument.Pages(0).Columns.Count)

            'the grid shows the layout first; change its Columns as the grid does, then tell the view
            Dim layout As Object = view.RadPropertyGrid1.SelectedObject
            Assert.Same(view.MyDocument.MyProperties.DocumentLayout, layout)
            ' Setting the value through TypeDescriptor copies what the grid does; the view only
            ' acts on it once PropertiesChanged is called with the property name.
            TypeDescriptor.GetProperties(layout)("Columns").SetValue(layout, DocumentColumnEnumeration.Two)
            view.PropertiesChanged("Columns")

            Assert.Equal(2, view.MyDocument.Pages(0).Columns.Count)
            Assert.Equal(1, changed)
            ' After a rebuild, the solution and answer sheet views are flagged to be drawn again.
            Assert.True(view.SolutionMustRedraw)
            Assert.True(view.AnswerSheetMustRedraw)
        End Using
    End Sub

    <Fact>
    Public Sub AnswerSheetPropertiesSurviveWriteAndRead()
        Dim xml As New System.Text.StringBuilder
        Using view As New UAnswerSheetView
            view.MyAnswerSheet.Properties.AnswerSheetLayout.Columns = FourColumnEnumeration.Three
            view.MyAnswerSheet.Properties.AnswerSheetLayout.ItemSpacing = 25
            ' The "<p>" in the header text must be escaped on write and restored on read, so the
            ' round trip also checks markup characters.
            view.MyAnswerSheet.Properties.MyHeaderProperties.Field1 = "Chemistry <p>"
            Using writer As XmlWriter = XmlWriter.Create(xml)
                ' The properties are written inside a Test element in this namespace, which is the
                ' element the reading side selects below.
                writer.WriteStartElement("Test", "http://www.zallalor.com")
                view.MyAnswerSheet.WriteProperties(writer, True)
                writer.WriteEndElement()
            End Using
        End Using

        ' A new view is used, so the asserted values can only come from the XML.
        Using view As New UAnswerSheetView
            Dim navigator As XPathNavigator = New XPathDocument(New StringReader(xml.ToString)).CreateNavigator
            Dim iterator As XPathNodeIterator = navigator.SelectChildren("Test", "http://www.zallalor.com")
            ' MoveNext puts the iterator on the Test element; ReadProperties needs it there and
            ' reports success with True.
            iterator.MoveNext()
            Assert.True(view.MyAnswerSheet.ReadProperties(iterator, True))
            Assert.Equal(FourColumnEnumeration.Three, view.MyAnswerSheet.Properties.AnswerSheetLayout.Columns)
            Assert.Equal(25, view.MyAnswerSheet.Properties.AnswerSheetLayout.ItemSpacing)
            Assert.Equal("Chemistry <p>", view.MyAnswerSheet.Properties.MyHeaderProperties.Field1)
        End Using
    End Sub

    <Fact>
    Public Sub ChangedAnswerInTheDesignDataChangesTheRebuiltSolution()
        Dim question As ItemMultipleChoice = MultipleChoice(1, 2, "red", "green", "blue")
        Dim items As New TestItemCollection From {question}
        ' Returns, in choice order, whether each ellipse of the first solution item is filled;
        ' e.g. key at index 2 gives {False, False, True}.
        Dim filled = Function(view As USolutionView) view.MySolution.SolutionItems(0).Elements.Cast(Of SolutionMultipleChoiceElement).
            Select(Function(element) element.Ellipse.Filled).ToArray
        Using view As New USolutionView
            view.CreateView(items, False)
            Assert.Equal({False, False, True}, filled(view))

            ' Moving the key on the same item object, then calling the one-argument CreateView,
            ' rebuilds from the items given earlier, so the fill moves to the first choice.
            question.Choices(2).SelectedKey = False
            question.Choices(0).SelectedKey = True
            view.CreateView(False)
            Assert.Equal({True, False, False}, filled(view))
        End Using
    End Sub

End Class
