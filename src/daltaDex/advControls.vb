' Defines three Windows Forms controls that carry extra values beside their usual behaviour.
' advTextBox holds thirteen public settings such as field name, SQL script and data type,
' advDataGridView holds a script and three source strings, and advTreeView holds two text values.
' Every property only stores and returns its backing field: no member here validates, converts or
' acts on a value, so the code that sets them decides what they mean.
Imports System.Drawing.Design
Namespace daltaDex
''' <summary>
''' No setter checks its input, so Nothing, empty strings and any number pass through unchanged.
''' </summary>
Friend Class advTextBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Private dFieldname As String
    Public Property FieldName() As String
        Get
            Return Me.dFieldname
        End Get
        Set(ByVal value As String)
            Me.dFieldname = value
        End Set
    End Property

    Private dDefaultValue As String
    Public Property DefaultValue() As String
        Get
            Return Me.dDefaultValue
        End Get
        Set(ByVal value As String)
            Me.dDefaultValue = value
        End Set
    End Property

    Private dSQLScript As String
    Public Property SQLScript() As String
        Get
            Return Me.dSQLScript
        End Get
        Set(ByVal value As String)
            Me.dSQLScript = value
        End Set
    End Property

    Private dAutoCompleteList As String
    Public Property AutoCompleteList() As String
        Get
            Return Me.dAutoCompleteList
        End Get
        Set(ByVal value As String)
            Me.dAutoCompleteList = value
        End Set
    End Property

    Private dAutoCompleteScript As String
    Public Property AutoCompleteScript() As String
        Get
            Return Me.dAutoCompleteScript
        End Get
        Set(ByVal value As String)
            Me.dAutoCompleteScript = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from the control's text; no member here updates it when the text changes.
    ''' </summary>
    Private dOrigValue As String
    Public Property OrigValue() As String
        Get
            Return Me.dOrigValue
        End Get
        Set(ByVal value As String)
            Me.dOrigValue = value
        End Set
    End Property

    ''' <summary>
    ''' The data type is free text, not checked against any fixed list of types.
    ''' </summary>
    Private dType As String
    Public Property DataType() As String
        Get
            Return Me.dType
        End Get
        Set(ByVal value As String)
            Me.dType = value
        End Set
    End Property

    ''' <summary>
    ''' Starts at 0 until set, and negative values are stored as given.
    ''' </summary>
    Private dDecimals As Integer
    Public Property Decimals() As Integer
        Get
            Return Me.dDecimals
        End Get
        Set(ByVal value As Integer)
            Me.dDecimals = value
        End Set
    End Property

    ''' <summary>
    ''' Held as a String rather than a number, so any text is accepted as a size.
    ''' </summary>
    Private dSize As String
    Public Property DataSize() As String
        Get
            Return Me.dSize
        End Get
        Set(ByVal value As String)
            Me.dSize = value
        End Set
    End Property

    ''' <summary>
    ''' FromTable, FromWindow and FromTab are independent strings; setting one never changes the
    ''' others.
    ''' </summary>
    Private dTable As String
    Public Property FromTable() As String
        Get
            Return Me.dTable
        End Get
        Set(ByVal value As String)
            Me.dTable = value
        End Set
    End Property

    Private dWindow As String
    Public Property FromWindow() As String
        Get
            Return Me.dWindow
        End Get
        Set(ByVal value As String)
            Me.dWindow = value
        End Set
    End Property

    Private dTab As String
    Public Property FromTab() As String
        Get
            Return Me.dTab
        End Get
        Set(ByVal value As String)
            Me.dTab = value
        End Set
    End Property

    ''' <summary>
    ''' Only records the flag; nothing in this class applies it to whether the control can be
    ''' edited.
    ''' </summary>
    Private dReadOnly As Boolean
    Public Property ShowAsReadOnly() As Boolean
        Get
            Return Me.dReadOnly
        End Get
        Set(ByVal value As Boolean)
            Me.dReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Inside this class these two names reach the private fields below, so assignments made here
    ''' go into this class's own storage.
    ''' </summary>
    Private _AutoScaleDimensions As SizeF
    Private Property AutoScaleDimensions() As SizeF
        Get
            Return Me._AutoScaleDimensions
        End Get
        Set(ByVal Value As SizeF)
            Me._AutoScaleDimensions = Value
        End Set
    End Property

    Private _AutoScaleMode As AutoScaleMode
    Private Property AutoScaleMode() As AutoScaleMode
        Get
            Return Me._AutoScaleMode
        End Get
        Set(ByVal Value As AutoScaleMode)
            Me._AutoScaleMode = Value
        End Set
    End Property

End Class

''' <summary>
''' A DataGridView with four extra string properties, each returned exactly as it was set.
''' </summary>
Friend Class advDataGridView
    Inherits DataGridView

    ''' <summary>
    ''' DataGridView itself has no AutoScaleDimensions or AutoScaleMode, so these fields back only
    ''' the private properties further down.
    ''' </summary>
    Private _AutoScaleDimensions As SizeF
    Private _AutoScaleMode As AutoScaleMode

    Private dScript As String
    Private dTable As String
    Private dWindow As String
    Private dTab As String


    ''' <summary>
    ''' Only runs the base constructor; all four string properties start as Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Property FromScript() As String
        Get
            Return Me.dScript
        End Get
        Set(ByVal value As String)
            Me.dScript = value
        End Set
    End Property

    Public Property FromTable() As String
        Get
            Return Me.dTable
        End Get
        Set(ByVal value As String)
            Me.dTable = value
        End Set
    End Property

    Public Property FromWindow() As String
        Get
            Return Me.dWindow
        End Get
        Set(ByVal value As String)
            Me.dWindow = value
        End Set
    End Property

    Public Property FromTab() As String
        Get
            Return Me.dTab
        End Get
        Set(ByVal value As String)
            Me.dTab = value
        End Set
    End Property

    Private Property AutoScaleDimensions() As SizeF
        Get
            Return Me._AutoScaleDimensions
        End Get
        Set(ByVal Value As SizeF)
            Me._AutoScaleDimensions = Value
        End Set
    End Property

    Private Property AutoScaleMode() As AutoScaleMode
        Get
            Return Me._AutoScaleMode
        End Get
        Set(ByVal Value As AutoScaleMode)
            Me._AutoScaleMode = Value
        End Set
    End Property

End Class

''' <summary>
''' Public, unlike the two Friend classes above, yet both text properties are Friend, so only this
''' assembly can read or set them.
''' </summary>
Public Class advTreeView
    Inherits TreeView

    ''' <summary>
    ''' At class level, Dim declares Private fields.
    ''' </summary>
    Dim dPrimaryText As String
    Dim dSecondaryText As String

    ''' <summary>
    ''' Backed by dPrimaryText, while SecondaryText is backed by dSecondaryText.
    ''' </summary>
    Friend Property PrimaryText() As String
        Get
            Return Me.dPrimaryText
        End Get
        Set(ByVal Value As String)
            Me.dPrimaryText = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of PrimaryText; no member here writes either value into the tree's nodes.
    ''' </summary>
    Friend Property SecondaryText() As String
        Get
            Return Me.dSecondaryText
        End Get
        Set(ByVal Value As String)
            Me.dSecondaryText = Value
        End Set
    End Property

    ''' <summary>
    ''' Only runs the TreeView constructor; both text values start as Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class
End Namespace
