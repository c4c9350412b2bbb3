' Shows a yes/no switch as a picture plus a value label, keeping the state in dChecked and
' redrawing through ProcessCheckBox whenever Checked is set, read-only is cleared or the switch is
' enabled again. Clicking the picture raises CheckedChanged and then flips the state, unless the
' switch is read-only. Enabled1 and ShowAsReadOnly both grey the picture and blank the text
' without touching dChecked. The field, table, window, tab, type, size, default and SQL properties
' are only stored and returned here, for other code to read.
Imports System.Drawing

Namespace daltaDex
''' <summary>
''' A yes/no switch built from a picture and two labels rather than a CheckBox; dChecked holds the
''' state, and the picture and lblValue only display it.
''' </summary>
Class advCheckBox
    Private dChecked As Boolean = False
    Private dLabel As String = ""
    ''' <summary>
    ''' Stored as given; nothing in this class compares it with Checked.
    ''' </summary>
    Private dOrigValue As String = ""
    Private dFieldname As String = ""
    Private dType As String = ""
    Private dSize As String = ""
    Private dTable As String = ""
    Private dWindow As String = ""
    Private dTab As String = ""
    Private dReadOnly As Boolean
    Private dEnabled As Boolean = True
    Private dSQLScript As String = ""
    Private dDefaultValue As String = ""

    ''' <summary>
    ''' Raised only from a click on the picture, never when Checked is set in code.
    ''' </summary>
    Public Event CheckedChanged As EventHandler

    Public Property Label As String
        Get
            Return dLabel
        End Get
        Set(ByVal value As String)
            dLabel = value
            ' The caption label changes at once, so setting Label before or after the control is
            ' shown gives the same text.
            tglLabel.Text = dLabel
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

    Public Property Checked() As Boolean
        Get
            Return Me.dChecked
        End Get
        Set(ByVal value As Boolean)
            Me.dChecked = value
            ' Each assignment redraws, even when the value is unchanged, so assigning Checked its
            ' own value refreshes the picture and text.
            ProcessCheckBox()
        End Set
    End Property
    Public Property Enabled1() As Boolean
        Get
            Return Me.dEnabled
        End Get
        Set(ByVal value As Boolean)
            Me.dEnabled = value
            ' Greying leaves dChecked unchanged, so setting this back to True shows the value held
            ' before.
            If Not dEnabled Then
                picToggle.Image = App.ImageResources.tglGray
                lblValue.Text = ""
            Else
                ProcessCheckBox()
            End If
        End Set
    End Property

    Public Property FieldName As String
        Get
            Return Me.dFieldname
        End Get
        Set(ByVal value As String)
            Me.dFieldname = value
        End Set
    End Property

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

    Public Property ShowAsReadOnly As Boolean
        Get
            Return Me.dReadOnly
        End Get
        Set(ByVal value As Boolean)
            Me.dReadOnly = value
            ' True greys the switch and blanks the text; False redraws it from Checked.
            If dReadOnly Then
                picToggle.Image = App.ImageResources.tglGray
                lblValue.Text = ""
            Else
                ProcessCheckBox()
            End If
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

    Private Sub picToggle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picToggle.Click
        ' A read-only switch ignores clicks entirely: no event, no change of state.
        If dReadOnly Then Exit Sub
        ' Raised before the flip, so handlers that read Checked see the old value. For example, a
        ' switch showing Yes reports True, then turns to No. The sender passed on is the picture,
        ' not this control.
        RaiseEvent CheckedChanged(sender, e)
        Checked = Not Checked
        ProcessCheckBox()
    End Sub

    ''' <summary>
    ''' Maps the state to the picture and text: True gives the yes image and "Yes", False gives the
    ''' no image and "No".
    ''' </summary>
    Private Sub ProcessCheckBox()
        If dChecked Then
            picToggle.Image = App.ImageResources.tglYes
            lblValue.Text = "Yes"
        Else
            picToggle.Image = App.ImageResources.tglNo
            lblValue.Text = "No"
        End If

    End Sub
End Class
End Namespace
