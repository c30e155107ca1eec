' Holds the designer-managed part of a user control: disposal of its component container, a title
' label, a custom button and a timer declared for event handling, a set of public notification
' events, and private state. That state pairs each current selection (level, category, group,
' objective, standard and three tags) with a binding list of choices, next to index, numbering,
' change-flag, font and colour fields.
Imports System.ComponentModel
Imports System.Threading
Imports Keyoti.RapidSpell
Imports Telerik.WinControls.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class UTestItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base disposal still runs if disposing the components
        ' throws.
        Try
            ' The container can be Nothing, so it is checked first, and managed components are
            ' released only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents RadLabelItemTitle As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadButtonEditTag3 As MyRadButton
    Friend WithEvents TimerReferences As System.Windows.Forms.Timer

    Public Event UpdateItem As EventHandler(Of EventArgs)
    Public Event UpdateFilters As EventHandler(Of EventArgs)
    Public Event UpdateMarks As EventHandler(Of EventArgs)
    Public Event UpdateNumbering As EventHandler(Of EventArgs)
    Public Event UpdateStatusLimited As EventHandler(Of EventArgs)

    Public Event ItemChanged As EventHandler(Of EventArgs)
    Public Event ItemChangedWithUpdate As EventHandler(Of EventArgs)
    Public Event PictureChanged As EventHandler(Of EventArgs)
    Public Event AnswerPictureChanged As EventHandler(Of EventArgs)
    Public Event RunSpellcheck As EventHandler(Of EventArgs)

    Friend MyFont As Font
    Friend BlockChangeEvent As Boolean ' If this boolean is set to TRUE, EndEdit and some other functions will not fire

    Private m_isLoading As Boolean
    Private m_currentStatus As Integer

    Private m_currentLevel As String
    Private m_currentCategory As String
    Private m_currentGroup As String
    Private m_currentObjective As String
    Private m_currentStandard As String
    Private m_currentTag1 As String
    Private m_currentTag2 As String
    Private m_currentTag3 As String

    ''' <summary>
    ''' BindingList raises ListChanged when items are added or removed, so controls bound to these
    ''' lists see the changes.
    ''' </summary>
    Private m_dataLevels As BindingList(Of String)
    Private m_dataCategories As BindingList(Of String)
    Private m_dataGroups As BindingList(Of String)
    Private m_dataObjectives As BindingList(Of String)
    Private m_dataStandards As BindingList(Of String)
    Private m_dataTags1 As BindingList(Of String)
    Private m_dataTags2 As BindingList(Of String)
    Private m_dataTags3 As BindingList(Of String)

    Private _currentTextControl As Control

    Private _index As Integer
    Private _questionNumber As String
    Private _isChanged As Boolean

    Private _textFont As Font
    Private _textColor As System.Drawing.Color
    Private _elementFont As Font
    Private _elementColor As System.Drawing.Color
End Class
