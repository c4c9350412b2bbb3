Namespace A
Partial Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend toolTip As New System.Windows.Forms.ToolTip

    ''' <summary>The value a user setting holds when its box is checked.</summary>
    Private Const CO_CHECKED_VALUE As String = "true"
    Private Const CO_VELVETIACOMURL As String = "http://www.velvetia.com"

    ''' <summary>Set when the record shown comes from the host's own tables (the callers test Value &lt;&gt; 0).</summary>
    Public ReadOnly CO_InSourceGp As New CO_ElasticFlag
    ''' <summary>1 when the extension serves a window, other values for a list or inquiry.</summary>
    Public CO_pScreenType As Integer = 1
    ''' <summary>The table alias of the host window, matched against a deleted record's alias.</summary>
    Public CO_pAlias As String = ""
    ''' <summary>The notes tab: its template holds the notes panel.</summary>
    Friend ReadOnly ACT_Notes As New CO_ElasticNotes

    Public Class CO_ElasticFlag
        Public Value As Integer
    End Class

    Friend Class CO_ElasticNotes
        Public ReadOnly ACT_Template As New CO_ElasticNotesTemplate
    End Class

    Friend Class CO_ElasticNotesTemplate
        Public CO_Notes As New daltaDex.advNotes
    End Class

    Public Sub New()
        CO_ElasticName = New System.Collections.ArrayList
        CO_SQLObjectName = New System.Collections.ArrayList
        CO_SQLObjectType = New System.Collections.ArrayList
        CO_SQLObjectKeys = New System.Collections.ArrayList
        CO_ElasticMenu = New System.Windows.Forms.ContextMenuStrip
        CO_ilFileIcons = New System.Windows.Forms.ImageList
        CO_InitializeComponent()
        ' Each tab names its picture by key (CO_ShowTabs); a key needs the tab control's image list.
        CO_advTabControl.ImageList = New System.Windows.Forms.ImageList
    End Sub

    ''' <summary>The extension's data block is its tab control with the custom fields.</summary>
    Public ReadOnly Property IsDataBlockVisible As Boolean
        Get
            Return CO_advTabControl IsNot Nothing AndAlso CO_advTabControl.Visible AndAlso CO_advTabControl.TabCount > 0
        End Get
    End Property

    Public ReadOnly Property IsVisible As Boolean
        Get
            Return Not IsDisposed AndAlso Visible
        End Get
    End Property

    ''' <summary>The designer code's failure hook: logs the failure with what it was building.</summary>
    Private Sub CO_ExceptionHandler(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
        ExceptionHandling.HandleException(CO_ex, CO_context)
    End Sub

End Class
End Namespace
