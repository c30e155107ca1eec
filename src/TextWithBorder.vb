' Settings classes edited through a property grid, covering multiple-choice columns, text block
' and section title border and padding, and divider line style. Each class has an IsActive flag
' that defaults to True, plus plain get/set properties. Attributes (Browsable, Category,
' DisplayName, Description, TypeConverter, RadRange) decide how the grid shows and edits each
' property. The setters store whatever they receive, so any range named in a description or a
' RadRange attribute is not checked by the code here.
Imports System.Drawing.Imaging
Imports ZallaLor.RalleFen.XmlUtilities


Imports System.ComponentModel
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.Enumerations
Imports ZallaLor.RalleFen.FontUtilities

''' <summary>
''' Holds the column count for multiple-choice choices, which defaults to Two.
''' </summary>
Public Class MultipleChoiceProperties

#Region "Private Declarations"

    Private mc_columns As SixColumnEnumeration = SixColumnEnumeration.Two

#End Region

#Region "Constructors"


    Public Sub New()

    End Sub

#End Region

#Region "Public Properties"

    Private _isActive As Boolean = True

    ''' <summary>
    ''' Every property in these classes uses the same category, a single space, so the grid lists
    ''' them all in one group.
    ''' </summary>
    <Browsable(True),
    Category(" "),
    DisplayName("Is Active for This Instance"),
    Description("Determines whether these settings are used for this instance of a multiple choice question.")>
    Public Property IsActive() As Boolean
        Get
            Return _isActive
        End Get

        Set(value As Boolean)
            _isActive = value
        End Set
    End Property

    <Browsable(True), Category(" "), DisplayName("Columns"),
    Description("Specifies the number of columns the choices are displayed in.")>
    Public Property MCColumns() As SixColumnEnumeration
        Get
            Return Me.mc_columns
        End Get
        Set(value As SixColumnEnumeration)
            Me.mc_columns = value
        End Set
    End Property
#End Region
End Class

''' <summary>
''' The border and padding objects are created with each instance, so the getters return a usable
''' object unless a caller assigns Nothing.
''' </summary>
Public Class TextWithBorderProperties

#Region "Private Declarations"
    Private tb_border As New BorderProperties3

    Private tb_padding As New PaddingProperties2

#End Region

#Region "Constructors"


    Public Sub New()

    End Sub

#End Region

#Region "Public Properties"

    Private _isActive As Boolean = True

    <Browsable(True),
    Category(" "),
    DisplayName("Is Active for this Instance"),
    Description("Determines whether these settings are used for this instance of a text block.")>
    Public Property IsActive() As Boolean
        Get
            Return _isActive
        End Get

        Set(value As Boolean)
            _isActive = value
        End Set
    End Property


    ''' <summary>
    ''' The named TypeConverter controls how the grid presents the nested BorderProperties3 object.
    ''' </summary>
    <Category(" "), DisplayName("Border"),
Description("Sets border options for the table."), TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter))>
    Public Property TBBorderSides() As BorderProperties3
        Get
            Return Me.tb_border
        End Get
        Set(value As BorderProperties3)
            ' The setter replaces the whole object, so an assigned BorderProperties3 is shared
            ' with whoever passed it in.
            Me.tb_border = value
        End Set
    End Property

    <Browsable(True), Category(" "), DisplayName("Padding"),
Description("Sets the amount of padding around the table."), TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter))>
    Public Property TBPadding() As PaddingProperties2
        Get
            Return Me.tb_padding
        End Get
        Set(value As PaddingProperties2)
            Me.tb_padding = value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Same shape as TextWithBorderProperties, applied to section titles, with its own border and
''' padding instances.
''' </summary>
Public Class SectionProperties

#Region "Private Declarations"
    Private st_border As New BorderProperties3
    Private st_padding As New PaddingProperties2

#End Region

#Region "Constructors"


    Public Sub New()

    End Sub

#End Region

#Region "Public Properties"

    Private _isActive As Boolean = True

    <Browsable(True), Category(" "), DisplayName("Is Active for this Instance"),
    Description("Determines whether these settings are used for this instance of a section title.")>
    Public Property IsActive() As Boolean
        Get
            Return _isActive
        End Get

        Set(value As Boolean)
            _isActive = value
        End Set
    End Property
    <Category(" "), DisplayName("Border"), TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter)),
Description("Sets border options for the section title.")>
    Public Property STBorderSides() As BorderProperties3
        Get
            Return Me.st_border
        End Get
        Set(value As BorderProperties3)
            Me.st_border = value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any PaddingProperties2; the range of 1 to 10 in the description is not
    ''' checked here.
    ''' </summary>
    <Browsable(True), Category(" "), DisplayName("Padding"), TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter)),
    Description("Sets the amount of padding around the section title. Range 1 to 10.")>
    Public Property STPadding() As PaddingProperties2
        Get
            Return Me.st_padding
        End Get
        Set(value As PaddingProperties2)
            Me.st_padding = value
        End Set
    End Property

#End Region

End Class


''' <summary>
''' Divider defaults: a black line of width 1, no item spacing, and 10 units of padding above and
''' below.
''' </summary>
Public Class DividerProperties

#Region "Private Declarations"
    Private _dividerColor As Drawing.Color = Drawing.Color.Black
    Private _dividerLineWidth As Int32 = 1
    Private _dividerItemSpacing As Boolean
    Private _dividerTopPadding As Int32 = 10
    Private _dividerBottomPadding As Int32 = 10
#End Region

#Region "Constructors"

    Public Sub New()

    End Sub

#End Region

#Region "Public Properties"

    Private _isActive As Boolean = True


    <Browsable(True), Category(" "), DisplayName("Is Active for this Instance"),
    Description("Determines whether these settings are used for this instance of the divider line.")>
    Public Property IsActive() As Boolean
        Get
            Return _isActive
        End Get

        Set(value As Boolean)
            _isActive = value
        End Set
    End Property

    <Browsable(True), Category(" "), DisplayName("Color"),
    Description("Specifies the color used to display the divider line. Press the ellipsis button to display the color selection dialog.")>
    Public Property DividerColor() As Drawing.Color
        Get
            Return Me._dividerColor
        End Get
        Set(value As Drawing.Color)
            Me._dividerColor = value
        End Set
    End Property

    ''' <summary>
    ''' RadRange(1, 10) declares the range to the editor, but the setter itself stores any Int32.
    ''' </summary>
    <Browsable(True), Category(" "), DisplayName("Width"),
    Description("Sets the width of the divider line. Range 1 to 10."), RadRange(1, 10)>
    Public Property DividerLineWidth() As Int32
        Get
            Return _dividerLineWidth
        End Get
        Set(value As Int32)
            _dividerLineWidth = value
        End Set
    End Property
    <Browsable(True), Category(" "), DisplayName("Apply Item Spacing"),
    Description("Determines whether regular Item Vertical Spacing as set in Layout options is applied to the divider.")>
    Public Property DividerUseItemSpacing() As Boolean
        Get
            Return _dividerItemSpacing
        End Get
        Set(value As Boolean)
            _dividerItemSpacing = value
        End Set
    End Property

    ''' <summary>
    ''' Top and bottom padding both declare a range of 0 to 50 through RadRange; neither setter
    ''' checks it.
    ''' </summary>
    <Browsable(True), Category(" "), DisplayName("Top Padding"),
    Description("Sets the padding above the divider line. Range 0 to 50."), RadRange(0, 50)>
    Public Property DividerTopPadding() As Int32
        Get
            Return Me._dividerTopPadding
        End Get
        Set(value As Int32)
            Me._dividerTopPadding = value
        End Set
    End Property


    <Browsable(True), Category(" "), DisplayName("Bottom Padding"),
    Description("Sets the padding below the divider line. Range 0 to 50."), RadRange(0, 50)>
    Public Property DividerBottomPadding() As Int32
        Get
            Return Me._dividerBottomPadding
        End Get
        Set(value As Int32)
            Me._dividerBottomPadding = value
        End Set
    End Property
#End Region

End Class
