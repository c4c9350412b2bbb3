' Clears the changed flag on several host application windows picked by name, and handles events
' from dynamically built controls: combo box and tree view selection, tree node drawing, picture
' load and expand, docking, and the list window. The handlers find their targets by parsing the
' sender's Name. They either split it on the shared CO_slBTN_ separator or swap one name fragment
' for another, then walk the Controls collections of the form returned by CO_GetExtForm. Shared
' state lives in CO_advTitaniumGP_TitaniumGP: window-name constants, window references, flags such
' as CO_fPMode2, and the reused list form CO_fShowList. Every method catches its exceptions, and
' most discard them, so a failure usually leaves the UI as it was without notice.
Imports Dynamics
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Dexterity.ApplicationBuilder
Imports Dexterity.Utilities
Imports System.DirectoryServices
Imports System.Web
Imports System.Xml.XPath
Imports System.Security.Principal
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Diagnostics

Namespace A
	Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Clear Additional Windows"

#Region "Analytical Accounting"

        ''' <summary>
        ''' Select Case does a plain string match against one known window name. Any other name,
        ''' including Nothing, does nothing. An error while setting IsChanged is swallowed, so the
        ''' caller cannot tell whether the reset happened.
        ''' </summary>
        Public Shared Sub CO_AdditionalField_ResetAA(ByVal CO_sWindowName As String)
			'This function resets specified window to "not changed"
			'This is needed by Additional field save process
			Try
				Select Case CO_sWindowName
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt 'Analytical Accounting Transaction Entry
						CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.IsChanged = 0
				End Select
			Catch ex As Exception
			End Try
		End Sub

#End Region

#Region "Collections"

        ''' <summary>
        ''' Same pattern as the Analytical Accounting reset, with Collections Maintenance as the
        ''' only matched name.
        ''' </summary>
        Public Shared Sub CO_AdditionalField_ResetCollections(ByVal CO_sWindowName As String)
			'This function resets specified window to "not changed"
			'This is needed by Additional field save process
			Try
				Select Case CO_sWindowName
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint 'Collections Maintenance
						CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.IsChanged = 0
				End Select
			Catch ex As Exception
			End Try
		End Sub

#End Region

#Region "Manufacturing"

        Public Shared Sub CO_AdditionalField_ResetMFG(ByVal CO_sWindowName As String)
			'This function resets specified window to "not changed"
			'This is needed by Additional field save process
			Try
				' Five manufacturing windows are matched. Each name clears only its own window's
				' flag, and the first matching Case wins.
				Select Case CO_sWindowName
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry 'Manufacturing Order Entry
						CO_advTitaniumGP_TitaniumGP.CO_tnMFGOrderEntryWindow.IsChanged = 0
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry 'MRP Item Inquiry 
						CO_advTitaniumGP_TitaniumGP.CO_tnMRPItemInquiryWindow.IsChanged = 0
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench 'MRP Workbench
						CO_advTitaniumGP_TitaniumGP.CO_tnMRPWorkbenchWindow.IsChanged = 0
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView 'Bill of Materials Inquiry 
						CO_advTitaniumGP_TitaniumGP.CO_tnMFGBOMViewWindow.IsChanged = 0
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry 'Bill of Materials Entry 
						CO_advTitaniumGP_TitaniumGP.CO_tnMFGBOMEntryWindow.IsChanged = 0
				End Select
			Catch ex As Exception
			End Try
		End Sub

#End Region

#Region "Human Resources"

        Public Shared Sub CO_AdditionalField_ResetHR(ByVal CO_sWindowName As String)
			'This function resets specified window to "not changed"
			'This is needed by Additional field save process
			Try
				' Only the applicant and discipline windows are handled. Other HR window names
				' fall through unchanged.
				Select Case CO_sWindowName
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant 'HR Applicant Maintenance
						CO_advTitaniumGP_TitaniumGP.CO_tnHRApplicantWindow.IsChanged = 0
					Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline 'HR Discipline Maintenance
						CO_advTitaniumGP_TitaniumGP.CO_tnHRDisciplineWindow.IsChanged = 0
				End Select
			Catch ex As Exception
			End Try
		End Sub

#End Region

#End Region

#Region "Elastic UI"

#Region "Elastic Controls - ComboBox"

#Region "Elastic Function"

		'Elastic ComboBox Description Fill
        Public Shared Sub CO_nComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
			'This procedure checks active windows and triggers Button_Click change function 
			'that brings it to full window Edit mode after call from tree
			'And fills Description field !!!
			Dim co_tgpLBLDescription As System.Windows.Forms.Label
			' The window status change runs first, so it still happens when the label lookup or
			' the description fill below fails.
			Try
				'Debug Info 
				CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowStatus(CStr(sender.Name))
				' The label's name comes from the combo box's name by replacing the CO_slBTN_
				' fragment with CO_slLBL. The label is looked up among the sender's siblings in
				' the same parent. A string key that matches no control returns Nothing, which is
				' why the next check exists.
				co_tgpLBLDescription = CType(CType(sender.Parent, System.Windows.Forms.Control).Controls(New System.Text.StringBuilder(CStr(sender.Name)).Replace(CO_advTitaniumGP_TitaniumGP.CO_slBTN_, CO_advTitaniumGP_TitaniumGP.CO_slLBL).ToString), System.Windows.Forms.Label)
				If IsNothing(co_tgpLBLDescription) Then
					Exit Sub
				Else
					' When no item is selected, for example after the list is cleared, the label
					' keeps its previous text.
					If CType(sender, System.Windows.Forms.ComboBox).SelectedItem Is Nothing Then
						Exit Sub
					Else
						' The label shows the second column of the selected multi-column item. An
						' item of any other type throws here and is handled by the Catch, leaving
						' the label unchanged.
						co_tgpLBLDescription.Text = CType(CType(sender, System.Windows.Forms.ComboBox).SelectedItem, daltaDex.advMultiColumnComboBoxItem).Col2
					End If
				End If
			Catch ex As Exception
				If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled = True Then
				End If
			End Try
		End Sub

#End Region

#End Region

#Region "Elastic Controls - TreeView"

#Region "Elastic Function"

		'Elastic Treeview
        Public Shared Sub CO_nTreeView_AfterSelect(ByVal sender As Object, ByVal e As System.EventArgs)
			'This procedure checks active windows and triggers Button_Click change function 
			'that brings it to full window Edit mode after call from tree
			Try
				'Debug Info 
				CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowStatus(CStr(sender.Name))
			Catch ex As Exception
			End Try
		End Sub

        Public Shared Sub CO_nTreeView_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs)
			'This procedure skips node drawing when windows are created
			Try
				' DrawDefault follows the shared flag. While CO_fPMode2 is False, default node
				' rendering is suppressed and this handler paints nothing itself.
				e.DrawDefault = CO_advTitaniumGP_TitaniumGP.CO_fPMode2
			Catch ex As Exception
			End Try
		End Sub

		'Load Picture
        Public Shared Sub CO_btnPicLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Dim co_tgpForm As Microsoft.Dexterity.Shell.DexUIForm
			Dim OpenFileDialog1 As New OpenFileDialog
			Dim co_tgpPictureBox As PictureBox
			Dim co_tgpArray() As String = New String(CO_advTitaniumGP_TitaniumGP.CO_fEmptyCHR) {}

			Try
				' The sender's name is split on the CO_slBTN_ separator. Element CO_fOneCHR names
				' both the extension form and its split-container child. Element CO_fTwoCHR names
				' the picture box inside that child's panel.
				co_tgpArray = sender.Name.Split(CO_advTitaniumGP_TitaniumGP.CO_slBTN_)
				co_tgpForm = CO_GetExtForm(co_tgpArray(CO_advTitaniumGP_TitaniumGP.CO_fOneCHR))
				co_tgpForm.TopMost = CO_advTitaniumGP_TitaniumGP.CO_fYES
				' The path is form, then split container, then the named child, then its panel,
				' then the picture box. A missing link yields Nothing and makes a later step throw
				' into the silent outer Catch.
				co_tgpPictureBox = CType(co_tgpForm.Controls(CO_advTitaniumGP_TitaniumGP.CO_slSplitContainer).Controls(co_tgpArray(CO_advTitaniumGP_TitaniumGP.CO_fOneCHR)).Controls(CO_advTitaniumGP_TitaniumGP.CO_slPanel).Controls(co_tgpArray(CO_advTitaniumGP_TitaniumGP.CO_fTwoCHR)), PictureBox)
				OpenFileDialog1.InitialDirectory = CO_advTitaniumGP_TitaniumGP.CO_slSourcePICs
				OpenFileDialog1.Filter = CO_advTitaniumGP_TitaniumGP.CO_slFilePICs
				OpenFileDialog1.FilterIndex = CO_advTitaniumGP_TitaniumGP.CO_fOneCHR
				OpenFileDialog1.RestoreDirectory = CO_advTitaniumGP_TitaniumGP.CO_fYES
				' Only OK changes the picture. Cancelling leaves the current image and does not
				' raise the change notification.
				If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
					Try
						co_tgpPictureBox.ImageLocation = OpenFileDialog1.FileName
						' Errors from setting the image location or from the change notification
						' are shown in a message box, unlike the outer Catch, which stays silent.
						Call CO_AdditionalField_TextChanged(sender, e)
					Catch ex As Exception
						'Debug Info
						MessageBox.Show(CO_advTitaniumGP_TitaniumGP.CO_slMessage & ex.Message)
					Finally
					End Try
				End If
			Catch ex As Exception
				'Debug Info
			Finally
				' The dialog is disposed on every path, including after an exception.
				OpenFileDialog1.Dispose()
			End Try
		End Sub

        Public Shared Sub CO_btnGridView_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
			Catch ex As Exception
			End Try
		End Sub

		'DocumentFill Scroll
        Public Shared Sub CO_nControl_DocFill(ByVal sender As Object, ByVal e As System.EventArgs)
			Dim co_tgpControl As Control
			Dim co_tgpArray() As String = New String(CO_advTitaniumGP_TitaniumGP.CO_fEmptyCHR) {}
			Try
				' A sender that is not a Control throws and is ignored. Bringing the control to
				' the front before docking matters because WinForms lays out docked controls by
				' z-order, so a front-most Fill control takes the space left after the others.
				co_tgpControl = CType(sender, Control)
				co_tgpControl.BringToFront()
				co_tgpControl.Dock = DockStyle.Fill
			Catch ex As Exception
			End Try
			Try
				Try
				Catch ex As Exception
					Err.Clear()
				End Try
			Catch ex As Exception
			End Try
		End Sub

#End Region

#End Region

#End Region

#Region "Picture Expand"

        Public Shared Sub CO_btnPicExpand_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			'Shows bigger picture
			Dim co_tgpForm As Microsoft.Dexterity.Shell.DexUIForm
			Dim CO_tgpExpandPic As CO_advTitaniumGP_ExpandPic
			Dim co_tgpPictureBox As PictureBox
			Dim co_tgpArray() As String = New String(CO_advTitaniumGP_TitaniumGP.CO_fEmptyCHR) {}

			Try
				CO_tgpExpandPic = New CO_advTitaniumGP_ExpandPic
				co_tgpArray = New String(CO_advTitaniumGP_TitaniumGP.CO_fNofArrowCHR) {}
				co_tgpArray = sender.Name.Split(CO_advTitaniumGP_TitaniumGP.CO_slBTN_)
				' The form and picture box are resolved by the same name split used when loading a
				' picture.
				co_tgpForm = CO_GetExtForm(co_tgpArray(CO_advTitaniumGP_TitaniumGP.CO_fOneCHR))
				co_tgpForm.TopMost = CO_advTitaniumGP_TitaniumGP.CO_fYES
				co_tgpPictureBox = CType(co_tgpForm.Controls(CO_advTitaniumGP_TitaniumGP.CO_slSplitContainer).Controls(co_tgpArray(CO_advTitaniumGP_TitaniumGP.CO_fOneCHR)).Controls(CO_advTitaniumGP_TitaniumGP.CO_slPanel).Controls(co_tgpArray(CO_advTitaniumGP_TitaniumGP.CO_fTwoCHR)), PictureBox)
				CO_tgpExpandPic.CO_GPPicture.Image = co_tgpPictureBox.Image
				' Show is modeless, and each click opens another expanded-picture window.
				CO_tgpExpandPic.Show()
			Catch ex As Exception
			End Try
		End Sub

#End Region

#Region "List Expand"

		'Show List
        Public Shared Sub CO_btnListExpand_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Dim co_tgpArray() As String
			Dim co_tgpEx As Exception
			Dim co_tgpColor As System.Drawing.Color
			Dim co_tgpStyle As Style
			Try
				co_tgpArray = New String(CO_advTitaniumGP_TitaniumGP.CO_fNofArrowCHR) {}
				co_tgpArray = sender.Name.Split(CO_advTitaniumGP_TitaniumGP.CO_slBTN_)
				' One list form is kept in shared state and reused across clicks. It is created on
				' first use.
				If CO_advTitaniumGP_TitaniumGP.CO_fShowList Is Nothing Then
					CO_advTitaniumGP_TitaniumGP.CO_fShowList = New CO_advTitaniumGP_frmListMaintGP
				End If
				' A closed form is disposed and cannot be shown again, so a disposed instance is
				' replaced with a fresh one.
				If CO_advTitaniumGP_TitaniumGP.CO_fShowList.IsDisposed Then
					CO_advTitaniumGP_TitaniumGP.CO_fShowList = Nothing
					CO_advTitaniumGP_TitaniumGP.CO_fShowList = New CO_advTitaniumGP_frmListMaintGP
				End If
				' The table for the list comes from element CO_fTwoCHR of the split button name.
				' It is set before Show, so the form has it when it appears.
				CO_advTitaniumGP_TitaniumGP.CO_fShowList.CO_lmtable = co_tgpArray(CO_advTitaniumGP_TitaniumGP.CO_fTwoCHR)
				CO_advTitaniumGP_TitaniumGP.CO_fShowList.Show()
				CO_advTitaniumGP_TitaniumGP.CO_fShowList.BringToFront()
			Catch ex As Exception
				co_tgpEx = ex
				' Unlike the other handlers, failures here are reported through CO_advMessage with
				' the exception text. The color local is passed with its default value.
				CO_advTitaniumGP_TitaniumGP.CO_advMessage(co_tgpEx.Message, CO_advTitaniumGP_TitaniumGP.CO_slLogin, CO_advTitaniumGP_TitaniumGP.CO_fStbOK, CO_advTitaniumGP_TitaniumGP.CO_fNoImage, CO_advTitaniumGP_TitaniumGP.CO_slMessage, co_tgpColor, co_tgpStyle.CO_Desktop)
			End Try
		End Sub

#End Region

	End Class

End Namespace
