Namespace App
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are declared WithEvents, so a Handles clause attaches its handler through the
    ''' field. Assigning another control to a field moves the handlers to that control, and renaming
    ''' a field breaks those clauses.
    ''' </summary>
    Friend WithEvents btn_t_Info As System.Windows.Forms.Button
    Friend WithEvents btn_p_CreateSQL As System.Windows.Forms.Button
    ''' <summary>
    ''' A DataGridView's cell values are typed as Object, and in an unbound grid a cell's Value
    ''' stays Nothing until code or the user sets it, so reads should allow for Nothing before
    ''' converting.
    ''' </summary>
    Friend WithEvents dgvCompanies As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A check box cell's Value can be Nothing until it is set. A click only commits to Value once
    ''' the edit is committed or the cell loses focus.
    ''' </summary>
    Friend WithEvents Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' A column object holds no per-row values; its cells are reached only through a row, as
    ''' row.Cells(column.Index) or row.Cells(column.Name).
    ''' </summary>
    Friend WithEvents cInterId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Replacing a PictureBox's Image does not dispose the previous Image, so an image created in
    ''' code stays alive until something disposes it.
    ''' </summary>
    Friend WithEvents picFreeLicense As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Button's Click is raised by a mouse click, by Space while the button has focus, and by
    ''' PerformClick, but not while the button is disabled.
    ''' </summary>
    Friend WithEvents btn_p_SaveLicense As System.Windows.Forms.Button
    Friend WithEvents picLicense As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' CheckedChanged is raised whenever Checked changes, including when code sets it, so a handler
    ''' for this box also runs during programmatic resets.
    ''' </summary>
    Friend WithEvents chkAgree As System.Windows.Forms.CheckBox
    Friend WithEvents btn_t_Registration As System.Windows.Forms.Button
    Friend WithEvents btn_p_DownloadLicenses As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox returns an empty string from Text when it holds nothing, so an emptiness check
    ''' needs no test for Nothing, though whitespace-only input still counts as text.
    ''' </summary>
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtGPPartner As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSampleCompany As System.Windows.Forms.CheckBox
    Friend WithEvents btn_t_Install As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting any of these WithEvents fields to Nothing detaches its Handles-clause handlers,
    ''' while the control itself stays on the form as long as it remains in a Controls collection.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkTGPExecute As System.Windows.Forms.CheckBox
    Friend WithEvents chkTGPRemote As System.Windows.Forms.CheckBox
End Class
End Namespace
