' Defines the fields of a Dexterity shell registration form: its text boxes, labels, check boxes,
' buttons and a data grid, plus the state behind them. The constructor calls the base form first,
' then CO_InitializeComponent to build the controls. Dispose releases the component container and
' then defers to the base form. Beside the controls, each form instance holds a license object,
' two TripleDES providers, a set of Boolean flags and an empty DataTable.
Imports Microsoft.Dexterity.Shell
Imports System.Security.Cryptography
Namespace A
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Instance field initializers run after MyBase.New and before CO_InitializeComponent, so the
    ''' license object, the crypto providers and the DataTable already exist when the controls are
    ''' built.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        CO_InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only when disposing is True, which means an explicit Dispose
        ' call. The Nothing check covers a form whose container was never assigned.
        If disposing Then
            If Not (CO_components Is Nothing) Then
                CO_components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True, so the base form always gets to
        ' clean up its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls with Handles clauses, and Friend
    ''' access lets other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents CO_txtCity As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label14 As System.Windows.Forms.Label
    Friend WithEvents CO_Label13 As System.Windows.Forms.Label
    Friend WithEvents CO_Label12 As System.Windows.Forms.Label
    Friend WithEvents CO_Label11 As System.Windows.Forms.Label
    Friend WithEvents CO_Label9 As System.Windows.Forms.Label
    Friend WithEvents CO_Label8 As System.Windows.Forms.Label
    Friend WithEvents CO_Label7 As System.Windows.Forms.Label
    Friend WithEvents CO_Label6 As System.Windows.Forms.Label
    Friend WithEvents CO_Label5 As System.Windows.Forms.Label
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_txtSiteName As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_chkSampleCompany As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btn_t_Install As System.Windows.Forms.Button
    Friend WithEvents CO_DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CO_DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CO_btnCoupon As System.Windows.Forms.Button
    Friend WithEvents CO_Label17 As System.Windows.Forms.Label
    Friend WithEvents CO_chkTGPExecute As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkTGPRemote As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkTGPValidate As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkFreeVersion As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkTGPRemember As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkNextID As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnTGPRemember As System.Windows.Forms.Button
    Friend WithEvents CO_btnTGPRemoteControl As System.Windows.Forms.Button
    Friend WithEvents CO_btnPasswordReset As System.Windows.Forms.Button
    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
    Friend WithEvents CO_lblFreeTrial As System.Windows.Forms.Label
    Friend WithEvents CO_lblCouponCode As System.Windows.Forms.Label
    Friend WithEvents CO_txt_p_CouponCode As System.Windows.Forms.TextBox

#End Region

    ''' <summary>
    ''' Both fields are Public, so a caller can set them after constructing the form and before
    ''' showing it.
    ''' </summary>
    Public CO_StartingPoint As String = "<Local>"
    Public CO_Source As String = ""
    ''' <summary>
    ''' Each form instance gets its own license object, created during construction.
    ''' </summary>
    Private CO_license As CO_TGPADVLicense = CO_advTitaniumGP_TitaniumGP.CO_CreateLicenseObject()
    Private CO_sSite As String
    Private CO_ConfirmationNo As String
    ''' <summary>
    ''' Every flag starts as False, so any code that reads a flag sees False until something in the
    ''' form sets it.
    ''' </summary>
    Private CO_NeedLicense As Boolean = False
    Private CO_HasValidLicense As Boolean = False
    Private CO_HasFreeLicense As Boolean = False
    ''' <summary>
    ''' These are two independent provider instances, so a key or IV set on one does not affect the
    ''' other.
    ''' </summary>
    Private CO_TripleDesReg As New TripleDESCryptoServiceProvider
    Private CO_TripleDesPR As New TripleDESCryptoServiceProvider
    Private CO_AgreedOnEULA As Boolean = False
    Private CO_RegistrationChangedFlag As Boolean = False
    Private CO_SavedRegistrationFlag As Boolean = False
    Private CO_IsConnectedToInternet As Boolean = False
    Private CO_AllCompaniesInstalled As Boolean = False
    ''' <summary>
    ''' The table starts with no columns or rows, and whatever fills it must define its schema
    ''' first.
    ''' </summary>
    Private CO_dtLicenses As New System.Data.DataTable
End Class
End Namespace
