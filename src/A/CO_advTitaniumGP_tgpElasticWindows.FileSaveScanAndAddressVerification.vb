' Saves a queued file's stored bytes to disk, counts one character in a string, and builds an
' address-verification panel inside a tab page. The save handler finds a TitaniumQueue row by the
' record ID shown in a list item, asks the user for a target path and writes that row's byte
' column there. The panel builder sets up a stretched background panel, a button, a read-only grid
' and a note label, then wires the button and grid to customer or vendor handlers chosen by the
' window name. Errors in both are shown through the shared message routine instead of being
' rethrown.
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.IO
Imports System.Data.SqlClient
Imports TGPResources.My.Resources
Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Event-style handler whose sender is indexed like a collection; its first element must be the
    ''' ListViewItem whose text holds the queue record ID.
    ''' </summary>
    Private Shared Sub CO_nFiles_SaveFileAs(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim eFileData() As Byte
        Dim lItem As ListViewItem
        Dim enQueueScanner As New SqlCommand
        ' Never assigned, so every message call here passes the default Color value.
        Dim elConnection_InnerSettings As Color
        Dim eFileType As String = ""
        Dim eFileExt As String = ""
        Dim enQueueScanner_Sql As String

        Try
            ' Indexing an Object is late-bound, so a sender that cannot be indexed throws and ends
            ' up in the Catch below.
            If sender(0) Is Nothing Then
                Exit Sub
            Else
                lItem = sender(0)
                ' Only a fallback; the FileName column read below replaces this value whenever a
                ' row is found.
                eFileType = lItem.Tag

                enQueueScanner = New SqlCommand
                enQueueScanner.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon1
                enQueueScanner.CommandType = CommandType.Text
                enQueueScanner_Sql = "Select * from [TitaniumQueue] (NOLOCK) where RecordID = "
                enQueueScanner_Sql = enQueueScanner_Sql & "@RecordID"
                ' The record ID is sent as a parameter rather than joined into the SQL text, so
                ' the item text is never parsed as SQL.
                enQueueScanner.Parameters.AddWithValue("@RecordID", lItem.SubItems(0).Text)
                enQueueScanner.CommandText = enQueueScanner_Sql

                ' The Using block closes the reader even when the Exit Sub calls below leave
                ' early.
                Using rdScanQueue As SqlDataReader = enQueueScanner.ExecuteReader()

                ' When no row matches, nothing is saved and no message is shown.
                If rdScanQueue.Read() Then
                    ' The EXT column holds the file content and must come back as a byte array;
                    ' other types fail the assignment and reach the Catch.
                    eFileData = rdScanQueue.Item("EXT")
                    eFileExt = rdScanQueue.Item("FileExt").ToString
                    eFileType = rdScanQueue.Item("FileName").ToString

                    Dim dlgSaveFile As SaveFileDialog
                    dlgSaveFile = New SaveFileDialog()
                    dlgSaveFile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                    dlgSaveFile.FileName = eFileType
                    ' Builds a one-entry filter from the stored extension: for FileExt ".PDF" the
                    ' label reads "Image Files(*.pdf)" and the pattern is "*.PDF".
                    dlgSaveFile.Filter = "Image Files(*." & eFileExt.ToLower.Replace(".", "") & ")|*." & eFileExt.Replace(".", "")
                    dlgSaveFile.FilterIndex = 1
                    dlgSaveFile.RestoreDirectory = True

                    ' Cancelling leaves quietly, with no message and no file written.
                    If dlgSaveFile.ShowDialog() = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    If dlgSaveFile.FileName.ToString.Trim = "" Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please select a valid directory to scan",
                                                                   "Error Encountered",
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Error, "",
                                                                   elConnection_InnerSettings, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If

                    ' FileMode.Create replaces any existing file at the chosen path, and the whole
                    ' byte array is written in one call.
                    Using sWriter As New FileStream(dlgSaveFile.FileName, FileMode.Create, FileAccess.Write)
                        sWriter.Write(eFileData, 0, eFileData.Length)
                    End Using

                End If
                End Using
            End If

        Catch ex As Exception
            ' Any failure in the lookup, the dialog or the write is shown to the user with the
            ' exception text appended.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("An Error occured while trying to save the file" & vbNewLine &
                                                      ex.Message,
                                                      "Notify Admin",
                                                      MessageBoxButtons.OK, MessageBoxIcon.Error, "",
                                                      elConnection_InnerSettings, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Shared Sub CO_nFiles_Scanner(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Returns how many times eChar occurs in eText; for "a,b,c" and "," the result is 2.
    ''' </summary>
    Private Shared Function CO_CountCharacter(ByVal eText As String, ByVal eChar As Char) As Integer
        Dim iCount As Integer
        Dim eLetter As Char

        iCount = 0
        Try
            ' A Nothing string makes the loop throw; the Catch logs it and the function then
            ' returns Integer's default of 0.
            For Each eLetter In eText
                If eLetter = eChar Then
                    iCount = iCount + 1
                End If
            Next
            Return iCount

        Catch Excp As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("CO_CountCharacter", "tgpElasticWindows", "", Excp.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the address-verification view inside eTab. eWN selects which customer or vendor
    ''' handlers the button and grid call.
    ''' </summary>
    Public Shared Sub CO_ShowAddressVerification(eWN As String, ByVal eTab As TabPage)
        Dim pWidth As Integer
        Dim pBanner As Panel
        Dim ihTab As Integer
        Dim efBand As Boolean
        Dim tHeight, tWidth As Integer
        Dim efBandTop, efBandLeft As Boolean

        Dim sFN_Temp As String
        Dim eHeading As String
        Dim eFileType As String
        Dim eTable As String
        Dim eFields As String
        Dim eJoinLong As String
        Dim eCriteria_Long As String
        Dim eOrder_Long As String

        Dim ecRow As Integer
        Dim ebtnAddressVerify As Button
        Dim dgAddress As daltaDex.advDataGridView
        Dim llbAddress As Label
        Dim clb_sqlCommand, cmdSQL_New As SqlCommand
        Dim clb_SQL_sCommand As String
        Dim elConnection_InnerSettings As Color

        pBanner = New Panel
        ihTab = 0
        cmdSQL_New = New SqlCommand
        clb_sqlCommand = New SqlCommand
        clb_SQL_sCommand = ""
        ecRow = 0
        eFileType = ""
        eTable = ""
        eFields = ""
        eJoinLong = ""
        eCriteria_Long = ""
        eOrder_Long = ""
        efBandLeft = False
        efBandTop = False
        eHeading = ""
        sFN_Temp = ""
        pWidth = 0
        efBand = False

        Try
            ' The size comes from CO_advGetElasticSize for this window name and feeds the two
            ' derived values below.
            pWidth = CO_advGetElasticSize(eWN)

            ' tWidth keeps what is left after truncating 85 percent; for pWidth 400 it is 400 -
            ' 340 = 60, and tHeight is Int(300) = 300.
            tWidth = pWidth - Int(pWidth * 0.85)
            tHeight = Int(pWidth * 0.75)

            '-------------------------------------------------------------------
            '                   For All individual tabs
            '-------------------------------------------------------------------
            eTab.Controls.Add(pBanner)
            ' Anchored on all four sides, so the panel grows and shrinks with the tab; its height
            ' leaves 10 pixels free at the bottom.
            pBanner.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom)
            pBanner.Enabled = True
            pBanner.Top = 0
            pBanner.Left = 0
            pBanner.Width = eTab.Width
            pBanner.Height = eTab.Height - 10

            pBanner.AutoScroll = True
            pBanner.VerticalScroll.Enabled = True
            pBanner.HorizontalScroll.Enabled = True
            pBanner.BorderStyle = BorderStyle.FixedSingle
            pBanner.Name = "ePanelAddressBanner"
            pBanner.BackgroundImage = CO_advTitaniumGP_My_Resources_Resources.AddressVal
            pBanner.BackgroundImageLayout = ImageLayout.Stretch

            ebtnAddressVerify = New Button
            ' Uses the button's default width, so its right edge sits 10 pixels inside the panel;
            ' the right anchor keeps it there on resize.
            ebtnAddressVerify.Left = pBanner.Width - ebtnAddressVerify.Width - 10
            ebtnAddressVerify.Top = 10
            ebtnAddressVerify.Text = "Address Verification"
            ebtnAddressVerify.Enabled = True
            ebtnAddressVerify.Anchor = (AnchorStyles.Top Or AnchorStyles.Right)

            dgAddress = New daltaDex.advDataGridView
            dgAddress.Name = "dgAddressVerification"
            dgAddress.ReadOnly = True
            dgAddress.Top = 50
            ' The grid begins 50 pixels down, below the button, and keeps a 10-pixel margin at
            ' both the bottom and the right.
            dgAddress.Height = pBanner.Height - 60
            dgAddress.Width = pBanner.Width - 20
            dgAddress.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom)

            ' The window name is trimmed before matching; a name that matches none of the four
            ' cases leaves the button and grid with no handlers.
            Select Case eWN.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance
                    AddHandler ebtnAddressVerify.Click, AddressOf CO_btnAddressVerify_CustomerMaint
                    AddHandler dgAddress.CellContentClick, AddressOf CO_nDataGridView_CustomerMaint
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance
                    AddHandler ebtnAddressVerify.Click, AddressOf CO_btnAddressVerify_CustomerAddressMaint
                    AddHandler dgAddress.CellContentClick, AddressOf CO_nDataGridView_CustomerAddressMaint
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance
                    AddHandler ebtnAddressVerify.Click, AddressOf CO_btnAddressVerify_VendorMaint
                    AddHandler dgAddress.CellContentClick, AddressOf CO_nDataGridView_VendorMaint
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
                    AddHandler ebtnAddressVerify.Click, AddressOf CO_btnAddressVerify_VendorAddressMaint
                    AddHandler dgAddress.CellContentClick, AddressOf CO_nDataGridView_VendorAddressMaint
            End Select

            pBanner.Controls.Add(ebtnAddressVerify)
            pBanner.Controls.Add(dgAddress)

            llbAddress = New Label
            llbAddress.Font = New Drawing.Font("Arial Black", 8, FontStyle.Bold)
            llbAddress.ForeColor = Drawing.Color.Blue
            llbAddress.Text = "Note: Enhanced Address verification is only in effect for the USA address"
            llbAddress.Width = pBanner.Width - 20
            llbAddress.Height = llbAddress.PreferredHeight

            llbAddress.TextAlign = ContentAlignment.MiddleLeft
            ' Placed 20 pixels above the panel's bottom edge; the bottom-left anchor keeps it
            ' there when the panel resizes.
            llbAddress.Top = pBanner.Height - 20
            llbAddress.Left = 15
            llbAddress.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Left)

            pBanner.Controls.Add(llbAddress)

        Catch Excp As Exception
            ' The panel is added to the tab before the other controls are built, so a failure
            ' later on can leave a partly filled panel on screen.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("An Error occured while loading the address verification" & vbNewLine &
                                                      Excp.Message,
                                                      "Address Verification Error",
                                                      MessageBoxButtons.OK, MessageBoxIcon.Error, "",
                                                      elConnection_InnerSettings, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

End Class
End Namespace
