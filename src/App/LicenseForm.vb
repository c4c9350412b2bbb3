Option Strict Off
Option Explicit On

Imports System.Security.Cryptography

Namespace App
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class LicenseForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without an initializer, so this container stays Nothing until something assigns it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents ties any Handles clause to this field rather than to one control object.
    ''' Assigning a different control here moves those handlers to the new control, and renaming the
    ''' field breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents InfoButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Friend access lets any code in the same assembly read or replace this button, not only
    ''' LicenseForm, so a reassignment from outside the form also moves its Handles-bound handlers.
    ''' </summary>
    Friend WithEvents CreateSqlButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The three column fields that follow belong to this grid. Renaming or removing one also
    ''' affects any code that finds grid cells through that column.
    ''' </summary>
    Friend WithEvents CompaniesGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' For a DataGridViewCheckBoxColumn, a cell's value can be Nothing, True or False, or a
    ''' CheckState when ThreeState is set, so code reading this column should not assume a Boolean
    ''' is always present.
    ''' </summary>
    Friend WithEvents CompaniesCheckColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' This column and the next are plain text columns, so their cell values carry no type beyond
    ''' what gets stored in them.
    ''' </summary>
    Friend WithEvents CompaniesInterIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CompaniesNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FreeLicenseImage As System.Windows.Forms.PictureBox
    Friend WithEvents SaveLicenseButton As System.Windows.Forms.Button
    ''' <summary>
    ''' This PictureBox and FreeLicenseImage share one type, so nothing in the declarations keeps
    ''' them apart except their names.
    ''' </summary>
    Friend WithEvents LicenseImage As System.Windows.Forms.PictureBox
    Friend WithEvents AgreeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RegistrationButton As System.Windows.Forms.Button
    Friend WithEvents DownloadLicensesButton As System.Windows.Forms.Button
    ''' <summary>
    ''' A numbered Label name gives no clue to its text or place. Search for the field name before
    ''' renaming it, since every Handles clause and reference binds to this exact identifier.
    ''' </summary>
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Address2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label152 As System.Windows.Forms.Label
    ''' <summary>
    ''' The odd name GpPartner appears again in BillGpPartnerTextBox, the only other field that
    ''' carries it.
    ''' </summary>
    Friend WithEvents GpPartnerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LastNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PostalCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents CompanyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    ''' <summary>
    ''' SiteNameTextBox has no Bill counterpart among the Bill-prefixed boxes further down.
    ''' </summary>
    Friend WithEvents SiteNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents SampleCompanyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents InstallButton As System.Windows.Forms.Button
    ''' <summary>
    ''' These three columns have the same types, in the same order, as the three Companies columns:
    ''' one check column, then two text columns. Nothing in these declarations says which grid holds
    ''' them.
    ''' </summary>
    Friend WithEvents CheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This is a third DataGridView, besides CompaniesGrid and LicensesGrid. It is declared with
    ''' WithEvents, so it can carry its own Handles clauses.
    ''' </summary>
    Friend WithEvents DataGridView12 As System.Windows.Forms.DataGridView
    Friend WithEvents Label172 As System.Windows.Forms.Label
    ''' <summary>
    ''' These ten option boxes match the ten Il-prefixed boxes declared further down, one for one.
    ''' Any new option needs a box in both sets for the names to keep lining up.
    ''' </summary>
    Friend WithEvents TgpExecuteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TgpRemoteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TgpValidateCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This Tgp box's name does not follow the Tgp prefix. Its counterpart in the Il set is
    ''' IlFreeLicenseCheckBox, so the pair cannot be matched by a simple text replacement of the
    ''' prefix.
    ''' </summary>
    Friend WithEvents FreeVersionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TgpRememberCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NextIdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveToExcelCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The Il counterpart of this box is IlSearchCheckBox, and TgpRemoteCheckBox pairs with
    ''' IlRemoteControlCheckBox. Only these two pairs, plus FreeVersion, differ by more than the
    ''' prefix.
    ''' </summary>
    Friend WithEvents MenuCodeSearchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CopyPasteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ElasticCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LicenseStatusLabel As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text returns a String. Under the Option Strict Off setting at the top of this file,
    ''' code here could convert it implicitly to other types, and such a conversion fails only when
    ''' it runs.
    ''' </summary>
    Friend WithEvents ProductKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LicenseButton As System.Windows.Forms.Button
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents SqlObjectsImage As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Handles clauses on this field can name only events that the advPanel type itself declares,
    ''' since WithEvents binds to the field's declared type.
    ''' </summary>
    Friend WithEvents PurchasePanel As daltaDex.advPanel
    Friend WithEvents SaveRegistrationButton As System.Windows.Forms.Button
    Friend WithEvents AccountNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents RegistrationStatusImage As System.Windows.Forms.PictureBox
    Friend WithEvents SqlServerVersionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Five fields here and around here are typed as advPanel. A shared handler for all of them
    ''' needs one Handles clause that lists each field.
    ''' </summary>
    Friend WithEvents RegistrationPanel As daltaDex.advPanel
    Friend WithEvents SecondaryPanel As daltaDex.advPanel
    Friend WithEvents InstallPanel As daltaDex.advPanel
    Friend WithEvents LicensePanel As daltaDex.advPanel
    Friend WithEvents GroupPanel As daltaDex.advPanel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents PurchaseButton As System.Windows.Forms.Button
    Friend WithEvents PurchaseOptionLabel As System.Windows.Forms.Label
    Friend WithEvents PurchaseMessageLabel As System.Windows.Forms.Label
    Friend WithEvents PicInstructionsLabel As System.Windows.Forms.Label
    Friend WithEvents Label242 As System.Windows.Forms.Label
    ''' <summary>
    ''' Any of the option check boxes placed inside this GroupBox move and hide along with it, since
    ''' a GroupBox is a container control.
    ''' </summary>
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each box here matches a box of the same option in the Tgp set above.
    ''' </summary>
    Friend WithEvents IlExecuteCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The ten Il boxes follow the same order as the ten Tgp boxes, Execute through Elastic, so
    ''' pairing them by position gives the same result as pairing them by option.
    ''' </summary>
    Friend WithEvents IlRemoteControlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlValidateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlFreeLicenseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlRememberCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlNextIdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlSaveToExcelCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlSearchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlCopyPasteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IlElasticCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The four Licenses columns below belong to this grid: three that copy the Companies column
    ''' types, plus StatusColumn.
    ''' </summary>
    Friend WithEvents LicensesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SslSealImage As System.Windows.Forms.PictureBox
    Friend WithEvents Label362 As System.Windows.Forms.Label
    Friend WithEvents PurchaseTabControl As System.Windows.Forms.TabControl
    ''' <summary>
    ''' This is the only TabPage field declared, so any other page on PurchaseTabControl would have
    ''' to be reached through its TabPages collection rather than through a field.
    ''' </summary>
    Friend WithEvents TabPage42 As System.Windows.Forms.TabPage
    Friend WithEvents SubscriptionPortalButton As System.Windows.Forms.Button
    Friend WithEvents Label452 As System.Windows.Forms.Label
    Friend WithEvents LicensesCheckColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LicensesInterIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LicensesCompanyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the one column the Companies column set does not have. A row copied between the two
    ''' grids by column index must therefore skip or fill this fourth column.
    ''' </summary>
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label462 As System.Windows.Forms.Label
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PaySubscriptionButton As System.Windows.Forms.Button
    Friend WithEvents Label182 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Bill boxes repeat the registration address fields: company, names, phone, email,
    ''' Address1, city, state, postal code, country and GpPartner. There is no Bill counterpart for
    ''' Address2TextBox or SiteNameTextBox.
    ''' </summary>
    Friend WithEvents BillEmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label352 As System.Windows.Forms.Label
    Friend WithEvents BillPhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BillCompanyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BillCountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BillAddress1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents BillPostalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label292 As System.Windows.Forms.Label
    Friend WithEvents BillStateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BillFirstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BillCityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BillLastNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label302 As System.Windows.Forms.Label
    Friend WithEvents Label342 As System.Windows.Forms.Label
    Friend WithEvents Label312 As System.Windows.Forms.Label
    Friend WithEvents Label332 As System.Windows.Forms.Label
    Friend WithEvents Label322 As System.Windows.Forms.Label
    Friend WithEvents Label282 As System.Windows.Forms.Label
    Friend WithEvents Label262 As System.Windows.Forms.Label
    Friend WithEvents Label272 As System.Windows.Forms.Label
    ''' <summary>
    ''' This box and CouponCodeButton, CouponCodeLabel are declared as separate fields. Showing or
    ''' hiding the coupon entry means setting each one, unless they share a parent container.
    ''' </summary>
    Friend WithEvents CouponCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CouponCodeButton As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a 10Tec iGrid, not a DataGridView, so DataGridView members and events do not apply
    ''' to it.
    ''' </summary>
    Friend WithEvents ProductsGrid As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents BillGpPartnerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label192 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList hands out its images by index or by key. Removing or reordering its images
    ''' changes what any index-based lookup returns.
    ''' </summary>
    Friend WithEvents ImageList12 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Dedicated cell and header styles exist only for columns 4 through 8. Adding a styled column
    ''' therefore needs a new style pair as well.
    ''' </summary>
    Friend WithEvents ProductsCellStyleDesign As TenTec.Windows.iGridLib.iGCellStyleDesign
    ''' <summary>
    ''' Each iGrid column here has one iGCellStyle for its cells and a separate iGColHdrStyle for
    ''' its header. Changing only one of the two leaves the header and the cells styled differently.
    ''' </summary>
    Friend WithEvents ProductsCol4CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents ProductsCol4ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents ProductsCol5CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents ProductsCol5ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents ProductsCol6CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents ProductsCol6ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents ProductsCol7CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents ProductsCol7ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents ProductsCol8CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents ProductsCol8ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents CouponCodeLabel As System.Windows.Forms.Label
    Friend WithEvents Label222 As System.Windows.Forms.Label
    ''' <summary>
    ''' This PictureBox has no descriptive name, so its role can be learned only from where the
    ''' field is used.
    ''' </summary>
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox

#Region " Cpn Dynamic Properties & Variables "
    ''' <summary>
    ''' Private access still reaches every partial part of LicenseForm. Each part follows its own
    ''' file's Option Strict setting, not the Off setting written here.
    ''' </summary>
    Private SetupPath As String
    ''' <summary>
    ''' This field has no initializer, so, like SetupPath, it stays Nothing until some code assigns
    ''' it. Code that uses it should not assume it is already set.
    ''' </summary>
    Private SetupDirectory As String

#End Region

End Class
End Namespace
