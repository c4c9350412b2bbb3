' Declares the controls of a Dexterity shell form and decides how this window should sit relative
' to whichever window is in the foreground. CO_OrganizeWindows reads the foreground handle through
' CO_advTitaniumGP_TitaniumGP and compares it with CO_ParentHwnd and this form's own handle to
' pick zone 1 or 2. CO_ReleaseFocus resets the shared CO_pCounter and sets the window timer's
' interval, and that timer's tick handler returns early while GP is closing.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CO_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CO_tmrWindows As System.Windows.Forms.Timer
    Friend WithEvents CO_advTabControl As System.Windows.Forms.TabControl
    Friend WithEvents CO_LinkVelveTia As System.Windows.Forms.LinkLabel
    Friend WithEvents CO_pSettings As System.Windows.Forms.PictureBox
    Friend WithEvents CO_pDisconnect As System.Windows.Forms.PictureBox
    Friend WithEvents CO_CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_lElasticStatus As System.Windows.Forms.Label
    Friend WithEvents CO_tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents CO_elasticMessage As System.Windows.Forms.Label
    Friend WithEvents CO_lblChanged As System.Windows.Forms.Label
    Friend WithEvents CO_btnDetails As System.Windows.Forms.Button
    Friend WithEvents CO_btnGrid As System.Windows.Forms.Button
    Friend WithEvents CO_btnConfig As System.Windows.Forms.Button
    Friend WithEvents CO_lstSpecs As System.Windows.Forms.ListView
    Friend WithEvents CO_colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents CO_colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents CO_btnEdit As System.Windows.Forms.Button
    Friend WithEvents CO_btnDelete As System.Windows.Forms.Button
    Friend WithEvents CO_pValidate As System.Windows.Forms.PictureBox

    Private Sub CO_tmrWindows_Tick(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_tmrWindows.Tick
        ' Skips any tick work once CO_GPIsClosing is set.
        If CO_advTitaniumGP_TitaniumGP.CO_GPIsClosing Then
            Exit Sub
        End If
    End Sub

    Public Sub CO_ReleaseFocus()
        CO_pCounter = 0
        ' Timer intervals are in milliseconds, so 250 gives four ticks per second.
        Me.CO_tmrWindows.Interval = 250
    End Sub

    ''' <summary>
    ''' The return type is undeclared, so this returns Object: True when disconnected, False after
    ''' an error, and otherwise the zone as an Integer.
    ''' </summary>
    Public Function CO_OrganizeWindows()
        Dim CO_fg As IntPtr
        Dim CO_SiteWindowInfo As System.Text.StringBuilder
        Dim CO_SiteWindowHandle As IntPtr
        Dim CO_TOP_Zone As Integer
        Dim CO_isTop As Boolean

        If Me.CO_ElasticDisconnected Then
            Return True
        End If

        Try
            CO_isTop = False
            CO_SiteWindowInfo = New System.Text.StringBuilder(256)
            CO_SiteWindowHandle = CO_advTitaniumGP_TitaniumGP.CO_GetForegroundWindow()
            CO_fg = CO_SiteWindowHandle
            CO_TOP_Zone = 1
            ' Or evaluates both comparisons. For example, if the parent is in the foreground and
            ' TopMost is True, the zone stays 1. If TopMost is False, it becomes 2, and any other
            ' foreground window also gives 2.
            If CO_SiteWindowHandle = CO_ParentHwnd Or CO_SiteWindowHandle = Me.Handle Then
                If Me.TopMost = False Then
                    CO_TOP_Zone = 2
                End If
            Else
                CO_TOP_Zone = 2
            End If
            Return CO_TOP_Zone

        Catch ex As Exception
            ' Errors are appended, one per line, to CO_ElasticErrorMessages instead of being
            ' rethrown.
            Me.CO_ElasticErrorMessages = Me.CO_ElasticErrorMessages & "Error organising windows. TitaniumGP says: " & ex.Message & vbCrLf
            Return False
        End Try

    End Function

End Class
End Namespace
