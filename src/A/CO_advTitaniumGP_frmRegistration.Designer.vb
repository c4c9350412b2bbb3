Namespace A
Partial Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_btn_t_Info As System.Windows.Forms.Button
    Friend WithEvents CO_btn_p_CreateSQL As System.Windows.Forms.Button
    Friend WithEvents CO_dgvCompanies As System.Windows.Forms.DataGridView
    Friend WithEvents CO_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CO_cInterId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_cCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_picFreeLicense As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btn_p_SaveLicense As System.Windows.Forms.Button
    Friend WithEvents CO_picLicense As System.Windows.Forms.PictureBox
    Friend WithEvents CO_chkAgree As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btn_t_Registration As System.Windows.Forms.Button
    Friend WithEvents CO_btn_p_DownloadLicenses As System.Windows.Forms.Button
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_Label16 As System.Windows.Forms.Label
    Friend WithEvents CO_txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label15 As System.Windows.Forms.Label
    Friend WithEvents CO_txtGPPartner As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtState As System.Windows.Forms.TextBox
End Class
End Namespace
