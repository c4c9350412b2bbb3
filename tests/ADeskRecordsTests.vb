''' <summary>
''' What the Control Desk's windows keep: the registration's address 2, country and partner, and the security
''' window's marks, run through the desk's and the windows' own buttons on the host's databases.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class ADeskRecordsTests
    Implements IDisposable

    Private ReadOnly _inWebClient As Boolean = A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient

    ''' <summary>The desk's notices are not asked (as in the web client) while these tests run.</summary>
    Public Sub New(ByVal db As AFormsDatabaseFixture)
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = _inWebClient
    End Sub

    <Fact>
    Public Sub RegistrationAddressTwoCountryAndPartnerAreShownAfterTheSave()
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           desk.CO_btnRegistration.PerformClick()
                                           Dim registration = Windows.Forms.Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmRegistration)().Last()
                                           registration.CO_chkAgree.Checked = True
                                           registration.CO_btn_t_Registration.PerformClick()
                                           registration.CO_txtAddress2.Text = "Suite 400"
                                           registration.CO_txtCountry.Text = "Canada"
                                           registration.CO_txtGPPartner.Text = "Fabrikam Partners"
                                           registration.CO_btn_p_SaveRegistration.PerformClick()
                                           registration.Close()
                                           desk.CO_btnRegistration.PerformClick()
                                           registration = Windows.Forms.Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmRegistration)().Last()
                                           Assert.Equal("Suite 400", registration.CO_txtAddress2.Text)
                                           Assert.Equal("Canada", registration.CO_txtCountry.Text)
                                           Assert.Equal("Fabrikam Partners", registration.CO_txtGPPartner.Text)
                                           ' an emptied address 2 is saved empty
                                           registration.CO_chkAgree.Checked = True
                                           registration.CO_btn_t_Registration.PerformClick()
                                           registration.CO_txtAddress2.Text = ""
                                           registration.CO_btn_p_SaveRegistration.PerformClick()
                                           registration.Close()
                                           desk.CO_btnRegistration.PerformClick()
                                           registration = Windows.Forms.Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmRegistration)().Last()
                                           Assert.Equal("", registration.CO_txtAddress2.Text)
                                           Assert.Equal("Canada", registration.CO_txtCountry.Text)
                                           registration.Close()
                                           desk.Hide()
                                       End Using
                                   End Sub)
    End Sub

    <Fact>
    Public Sub SecurityMarksAreShownWhenTheWindowOpensAgain()
        Dim db As String = A.CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase
        AControlDeskTests.Scalar("DELETE FROM " & db & ".dbo.CO_advTGPUserSecurity")
        AControlDeskTests.Scalar("DELETE FROM " & db & ".dbo.CO_advTGPRolesProcs")
        AControlDeskTests.Scalar("INSERT INTO " & db & ".dbo.CO_advTGPRolesProcs (ROLEID, USERROLEDESC) VALUES (7, 'PAYROLL')")
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           desk.CO_btnDash.PerformClick()
                                           desk.CO_btnDisableUsers.PerformClick()
                                           Dim security = Windows.Forms.Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmTGPSecurity)().Last()
                                           security.CO_btnMark.PerformClick()
                                           security.Close()
                                           desk.CO_btnDisableUsers.PerformClick()
                                           security = Windows.Forms.Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmTGPSecurity)().Last()
                                           Dim row = security.CO_dgvExecSecurity.Rows.Cast(Of Windows.Forms.DataGridViewRow)().Single(Function(r) Not r.IsNewRow)
                                           Assert.Equal("PAYROLL", CStr(row.Cells("USERROLEDESC").Value))
                                           Assert.Equal("Y", CStr(row.Cells("CO_EXECUTE_AUTH").Value))
                                           security.Close()
                                           desk.Hide()
                                       End Using
                                   End Sub)
    End Sub

End Class
