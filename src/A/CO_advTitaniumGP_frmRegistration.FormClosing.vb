' Handles the registration form's shutdown: closing it by any route runs the FormClosing handler,
' which reads the configured status from ADV_SY_TGPR in the system database and then, if that
' table exists, saves the EULA agreement and registration-change flags for the current Dynamics
' user. CO_license is closed only after the form has closed.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Office.Interop.Excel


Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm


    ''' <summary>
    ''' Cancel only closes the form, so the FormClosing save logic still runs.
    ''' </summary>
    Private Sub CO_btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub CO_frmRegistration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CO_license.Close()
    End Sub


#Region "All ADV Forms - Code"

#End Region

#Region "frmPassword - Code"

#End Region

    Private Sub CO_frmRegistration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim SQLComm1 As New SqlClient.SqlCommand
        Dim SQLDR As SqlClient.SqlDataReader
        Dim ex As Exception

        Try

            Call CO_sConnOpen(1)

            SQLComm1.CommandType = CommandType.Text
            ' Any "]" in the database name is doubled so the name stays inside the brackets; for
            ' example, a name "TG]P" becomes [TG]]P].
            SQLComm1.CommandText = "SELECT [CO_Configured] FROM [" & CO_TGPSystemDatabase.Replace("]", "]]") & "].[dbo].ADV_SY_TGPR"
            SQLComm1.Connection = CO_sConn

            SQLDR = SQLComm1.ExecuteReader

            If SQLDR.Read = True Then
                Select Case 1
                    Case -1
                        CO_TGPADVConfigDYN = True
                    Case Else
                        CO_TGPADVConfigDYN = False

                End Select
            Else
                ' If the table has no rows, the status is treated as not configured.
                CO_TGPADVConfigDYN = False
            End If
            SQLDR.Close()

            Call CO_DebugWindow("frmRegistration in saveConfig status", "Lic present: " & CO_TGPADVConfigDYN.ToString)

            'Now we process the licensing agreement
            If CO_SQLObjectsExist("ADV_SY_TGPR") Then

                ' Each flag is saved only when it is set, under the current user's ID, and only
                ' when ADV_SY_TGPR exists.
                If CO_AgreedOnEULA Then Call CO_tgpSaveConfig("CO_licenseAgreement", "ADV_SY_TGPR", Dynamics.Globals.UserId.Value.ToString, "ADVSY", True)
                If CO_RegistrationChangedFlag Then Call CO_tgpSaveConfig("CO_registrationChanged", "ADV_SY_TGPR", Dynamics.Globals.UserId.Value.ToString, "ADVSY", True)

                Call CO_DebugWindow("frmRegistration in saveConfig status", "Agreed to EULA: " & CO_AgreedOnEULA.ToString)
                Call CO_DebugWindow("frmRegistration in saveConfig status", "Changed the registration status: " & CO_RegistrationChangedFlag.ToString)
            End If

        Catch ex


            ' The error is only shown to the user; e.Cancel is never set, so the form still
            ' closes.
            If CO_advMessage("Error when trying to save the record: " & ex.Message, "Save Error", vbOKOnly, , "", Color.Red, "System Error") Then

            End If

        Finally

        End Try

    End Sub
End Class
End Namespace
