' Subclasses LinkLabel so the control can carry field metadata alongside its normal link behavior:
' a field name, original and default values, data type and size, source table, window and tab, an
' SQL script and a read-only flag. Each public property passes straight through to its private
' field with no validation or side effects, so values read back exactly as set. Unset strings read
' back as Nothing and the flag as False. None of these values feed back into the control's Text,
' appearance or click handling.
Imports System.ComponentModel
Namespace daltaDex
''' <summary>
''' Create a win link label (advLinkLabel) that is independent of Dex inner workings..
''' </summary>
Public Class advLinkLabel
    Inherits LinkLabel
    '***** Setup Common Properties
    Dim dOrigValue As String
    Dim dFieldname As String
    Dim dType As String
    ''' <summary>
    ''' Size is kept as a String, so any numeric parsing or range check is left to whoever reads
    ''' DataSize.
    ''' </summary>
    Dim dSize As String
    Dim dTable As String
    Dim dWindow As String
    Dim dTab As String
    Dim dReadOnly As Boolean
    Dim dSQLScript As String
    Dim dDefaultValue As String
#Region "Property setup"
    Public Property FieldName() As String
        Get
            Return (dFieldname)
        End Get
        Set(ByVal value As String)
            dFieldname = value
        End Set
    End Property
    Public Property OrigValue() As String
        Get
            Return (dOrigValue)
        End Get
        Set(ByVal value As String)
            dOrigValue = value
        End Set
    End Property
    ''' <summary>
    ''' Stored text only; nothing in this class runs or checks the script.
    ''' </summary>
    Public Property SQLScript() As String
        Get
            Return (dSQLScript)
        End Get
        Set(ByVal value As String)
            dSQLScript = value
        End Set
    End Property
    Public Property DefaultValue() As String
        Get
            Return (dDefaultValue)
        End Get
        Set(ByVal value As String)
            dDefaultValue = value
        End Set
    End Property
    Public Property DataType() As String
        Get
            Return (dType)
        End Get
        Set(ByVal value As String)
            dType = value
        End Set
    End Property
    Public Property DataSize() As String
        Get
            Return (dSize)
        End Get
        Set(ByVal value As String)
            dSize = value
        End Set
    End Property
    Public Property FromTable() As String
        Get
            Return (dTable)
        End Get
        Set(ByVal value As String)
            dTable = value
        End Set
    End Property
    Public Property FromWindow() As String
        Get
            Return (dWindow)
        End Get
        Set(ByVal value As String)
            dWindow = value
        End Set
    End Property
    Public Property FromTab() As String
        Get
            Return (dTab)
        End Get
        Set(ByVal value As String)
            dTab = value
        End Set
    End Property
    ''' <summary>
    ''' Only a stored flag: setting it does not disable the link or change how it responds to clicks
    ''' here.
    ''' </summary>
    Public Property ShowAsReadOnly() As Boolean
        Get
            Return (dReadOnly)
        End Get
        Set(ByVal value As Boolean)
            dReadOnly = value
        End Set
    End Property
    Private Property AutoScaleDimensions As System.Drawing.SizeF
    Private Property AutoScaleMode As System.Windows.Forms.AutoScaleMode
#End Region

End Class
End Namespace
