' Extends the standard date picker with string properties that describe where its value comes from
' and goes to (field, table, window, tab, type, size, default value and an SQL script). The class
' only stores and returns these values, and the picker's own date handling is inherited unchanged.
Namespace daltaDex
Class advDatePicker
    Inherits System.Windows.Forms.DateTimePicker


    ''' <summary>
    ''' None of these fields has an initializer, so each getter returns Nothing until it is set,
    ''' while advCheckBox starts its matching fields as empty strings.
    ''' </summary>
    Private dOrigValue As String
    Private dFieldname As String
    Private dType As String
    Private dSize As String
    Private dTable As String
    Private dWindow As String
    Private dTab As String
    Private dDefaultValue As String
    Private dSQLScript As String

    Public Property FieldName As String
        Get
            Return Me.dFieldname
        End Get
        Set(ByVal value As String)
            Me.dFieldname = value
        End Set
    End Property

    Public Property DefaultValue As String
        Get
            Return dDefaultValue
        End Get
        Set(value As String)
            dDefaultValue = value
        End Set
    End Property

    Public Property SQLScript As String
        Get
            Return Me.dSQLScript
        End Get
        Set(ByVal value As String)
            Me.dSQLScript = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, apart from the inherited Value; nothing here keeps the two in step or converts
    ''' one to the other.
    ''' </summary>
    Public Property OrigValue As String
        Get
            Return Me.dOrigValue
        End Get
        Set(ByVal value As String)
            Me.dOrigValue = value
        End Set
    End Property

    Public Property DataType As String
        Get
            Return Me.dType
        End Get
        Set(ByVal value As String)
            Me.dType = value
        End Set
    End Property

    Public Property DataSize As String
        Get
            Return Me.dSize
        End Get
        Set(ByVal value As String)
            Me.dSize = value
        End Set
    End Property

    Public Property FromTable As String
        Get
            Return Me.dTable
        End Get
        Set(ByVal value As String)
            Me.dTable = value
        End Set
    End Property

    Public Property FromWindow As String
        Get
            Return Me.dWindow
        End Get
        Set(ByVal value As String)
            Me.dWindow = value
        End Set
    End Property

    Public Property FromTab As String
        Get
            Return Me.dTab
        End Get
        Set(ByVal value As String)
            Me.dTab = value
        End Set
    End Property

    Private Property AutoScaleDimensions As System.Drawing.SizeF
    Private Property AutoScaleMode As System.Windows.Forms.AutoScaleMode
End Class
End Namespace
