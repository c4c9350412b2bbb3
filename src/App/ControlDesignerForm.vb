' Defines a Windows Forms form whose constructor builds its controls and whose Dispose override
' releases the component container before disposing the base form, with its remaining state held
' in fields, one of them public.
Namespace App
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls InitializeComponent so the form's controls exist before any caller uses the new
    ''' instance.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not when a finalizer
            ' passes False.
            If disposing Then
                ' The container may be Nothing, so it is checked before disposing.
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
        Finally
            ' In Finally so the base form is disposed even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The only public field, so code outside the form can read or set it; it starts empty rather
    ''' than Nothing.
    ''' </summary>
    Public _selectedWindowName As String = ""
    Private _pendingWindowName As String
    Private _libraryFileName As String
    Private _blankTemplateName As String
    Private _moduleName As String
    Private _windowCaption As String
    Private _originalText As String
    Private _isDirty As Boolean = False
    Private _elementName As String
    Private _moduleSummary As String
    Private _tempFileName As String
    Private _currentMode As String
    Private _designerControls As System.Windows.Forms.Control.ControlCollection
    Private _isLoading As Boolean = False
    Private _isDragging As Boolean = False
    Private _nextTop As Integer = 10
    Private _instructionCaption As String = ""
    Private _defaultWindowName As String = ""
    Private _editedWindowName As String = ""
    Private _currentObjectName As String = ""
    Private _moduleKey As String = ""
    Private _selectedIndex As Integer = 0
    Private _titleText As String
    Private _isDirty2 As Boolean = False
    Private _isEditing As Boolean = False
    Private _controlsRemoved As Boolean = False
    Private _isRefreshing As Boolean = False
    Private _currentWindowTitle As daltaDex.advElasticWindowTitle
    Private _designerState As Object
End Class
End Namespace
