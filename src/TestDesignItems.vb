''' <summary>
''' Defines the design items that sit between questions in a test layout: a page break and a divider
''' line. Both derive from TestDesignItem. Its constructor sets HasText to True, and then each
''' subclass constructor sets it back to False. Update takes each item's values from its editor
''' panel. Both items report no searchable text and no picture, pass XML reading and writing to
''' XmlUtilities under their own element names, and copy themselves with a shallow MemberwiseClone.
''' </summary>
<Serializable()> _
Public Class TestDesignItem : Inherits TestItem
	Public Sub New()
        HasText = True
    End Sub
End Class

#Region " TestDesignItemS "
<Serializable()> _
Public Class ItemPageBreak : Inherits TestDesignItem
	''' <summary>
	''' Starts at 1 and is replaced in the constructor by the workspace's document default. Update
	''' only ever sets it to 1 or 2.
	''' </summary>
	Private _columns As Int32 = 1
	<ComponentModel.Browsable(True)> _
	Property Columns() As Int32
		Get
			Return _columns
		End Get
		Set(ByVal value As Int32)
			_columns = value
		End Set
	End Property
    ''' <summary>
    ''' This runs after the TestItem and TestDesignItem constructors, so these assignments override
    ''' their defaults. MyInternalName must be set first because the evaluation-item lookup uses it.
    ''' </summary>
    Public Sub New()
        MyInternalName = "Page Break"
        HasText = False
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        Columns = RadFormWorkspace.DocumentDefaultColumns
        HasKeepTogether = False
    End Sub

	''' <summary>
	''' The base call copies the reference fields and the status from the panel first. If the panel
	''' is not a UItemPageBreak, the cast throws InvalidCastException and the method returns with
	''' Columns unchanged.
	''' </summary>
	Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
		MyBase.Update(objUTestItem)
		Dim item As UItemPageBreak
		Try
			item = CType(objUTestItem, UItemPageBreak)
		Catch ex As InvalidCastException
			Exit Sub
		End Try

		' A checked one-column box gives 1; any other state gives 2.
		If (item.CheckBox1Column.IsChecked = True) Then
			Columns = 1
		Else
			Columns = 2
		End If


	End Sub
    ''' <summary>
    ''' A page break holds no text, so a search never matches and a replace reports zero changes.
    ''' </summary>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        Return False
    End Function
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Int32
        Return 0
    End Function
	Friend Overrides Function ItemHasPicture() As String
        Return "No"
    End Function
    ' file io
	Friend Overrides Function WriteProperties(ByVal writer As System.Xml.XmlWriter) As System.Xml.XmlWriter
		' A Nothing writer is handed back untouched. Otherwise XmlUtilities writes this instance
		' under the name PageBreak, and the writer it returns is passed on.
		If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "PageBreak")
		Return writer
	End Function
	Friend Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
		XmlUtilities.ReadProperties(iterator, Me)
	End Sub
  
    ' cloning
    Friend Overrides Function Clone() As Object
        ' MemberwiseClone is shallow. Columns is copied, while inherited reference fields such as
        ' TextFont and PictureImage point to the same objects in both copies.
        Dim cloned As ItemPageBreak = DirectCast(Me.MemberwiseClone(), ItemPageBreak)
        Return cloned
    End Function

    Private disposedValue As Boolean
    ''' <summary>
    ''' The Finally block makes sure the base Dispose, which frees the picture images, still runs.
    ''' This disposedValue is a separate flag from the private one in TestItem.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

<Serializable()> _
Public Class ItemDivider : Inherits TestDesignItem
    Private _useLocalSettings As Boolean
    <ComponentModel.Browsable(True)> _
    Property UseLocalSettings() As Boolean
        Get
            Return _useLocalSettings
        End Get
        Set(ByVal value As Boolean)
            _useLocalSettings = value
        End Set
    End Property
    Private _useItemSpacing As Boolean
    <ComponentModel.Browsable(True)> _
    Property UseItemSpacing() As Boolean
        Get
            Return _useItemSpacing
        End Get
        Set(ByVal value As Boolean)
            _useItemSpacing = value
        End Set
    End Property
    ''' <summary>
    ''' The initializers are only fallbacks, because the constructor replaces the color, width and
    ''' both paddings with the application's default divider settings.
    ''' </summary>
    Private _myColor As Color = Color.Black
    <ComponentModel.Browsable(True)> _
    Property MyColor() As Color
        Get
            Return _myColor
        End Get
        Set(ByVal value As Color)
            _myColor = value
        End Set
    End Property
    Private _lineWidth As Int32 = 1
    <ComponentModel.Browsable(True)> _
    Property LineWidth() As Int32
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Int32)
            _lineWidth = value
        End Set
    End Property
    Private _topPadding As Int32 = 2
    <ComponentModel.Browsable(True)> _
    Property TopPadding() As Int32
        Get
            Return _topPadding
        End Get
        Set(ByVal value As Int32)
            _topPadding = value
        End Set
    End Property
    Private _bottomPadding As Int32 = 2
    <ComponentModel.Browsable(True)> _
    Property BottomPadding() As Int32
        Get
            Return _bottomPadding
        End Get
        Set(ByVal value As Int32)
            _bottomPadding = value
        End Set
    End Property
	Public Sub New()
        MyInternalName = "Divider"
        HasText = False
        HasKeepTogether = False
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        BottomPadding = RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.BottomPadding
        TopPadding = RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.TopPadding
        LineWidth = RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.LineWidth
        MyColor = RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.Color
    End Sub

    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)
        Dim item As UItemDivider
        Try
            item = CType(objUTestItem, UItemDivider)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        ' UseLocalSettings takes the panel's IsActive value.
        UseLocalSettings = item.MyProperties.IsActive
        UseItemSpacing = item.MyProperties.DividerUseItemSpacing
        MyColor = item.MyProperties.DividerColor
        LineWidth = item.MyProperties.DividerLineWidth
        TopPadding = item.MyProperties.DividerTopPadding
        BottomPadding = item.MyProperties.DividerBottomPadding

        ' Writes the values just applied back to the application-wide divider defaults, so the
        ' next ItemDivider constructed starts with them. UseLocalSettings and UseItemSpacing are
        ' not carried over.
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.BottomPadding = BottomPadding
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.TopPadding = TopPadding
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.LineWidth = LineWidth
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDividerLineProperties.Color = MyColor
    End Sub
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        Return False
    End Function
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Int32
        Return 0
    End Function
    Friend Overrides Function ItemHasPicture() As String
        Return "No"
    End Function
    ' file IO
    Friend Overrides Function WriteProperties(ByVal writer As System.Xml.XmlWriter) As System.Xml.XmlWriter
        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Divider")
        Return writer
    End Function
    Friend Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
    End Sub
   
    ''' <summary>
    ''' Only an IsActive attribute is recognised; other attribute names are passed over.
    ''' Boolean.Parse throws FormatException on any text other than True or False.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(ByVal iterator As System.Xml.XPath.XPathNodeIterator, ByVal textFont As System.Drawing.Font, ByVal textColor As System.Drawing.Color)
        Dim paramName As String = String.Empty
        If iterator.Current.HasAttributes Then
			Dim itemIterator = iterator.Current.SelectChildren(Xml.XPath.XPathNodeType.Element)
			itemIterator.Current.MoveToFirstAttribute()
			Do
				paramName = itemIterator.Current.Name
				Select Case paramName
					Case "IsActive"
						IsActive = Boolean.Parse(itemIterator.Current.Value)
				End Select
			Loop While itemIterator.Current.MoveToNextAttribute()
        End If
        ' Leaves the caller's iterator moved to its last node.
        If iterator.Current.HasChildren Then
            While iterator.MoveNext
                paramName = iterator.Current.Name
            End While
        End If
    End Sub
    ''' <summary>
    ''' Nothing is read from this format, so the divider keeps its constructor defaults.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV1(ByVal iterator As System.Xml.XPath.XPathNodeIterator, ByVal textFont As System.Drawing.Font, ByVal textColor As System.Drawing.Color)

    End Sub
    ' clone
    Friend Overrides Function Clone() As Object
        ' All divider settings are value types and are copied, while inherited reference fields
        ' are shared with the original.
        Dim cloned As ItemDivider = DirectCast(Me.MemberwiseClone(), ItemDivider)
        Return cloned

    End Function
    Private disposedValue As Boolean
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

#End Region
