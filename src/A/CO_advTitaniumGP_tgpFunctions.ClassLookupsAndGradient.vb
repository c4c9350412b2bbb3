' Click handlers open Dexterity lookup windows for sites and for customer, employee, vendor and
' item classes, and a helper paints a vertical colour gradient onto a control. Each handler first
' sets its CO_ReturnTo... flag on CO_advTitaniumGP_TitaniumGP and then opens the lookup form held
' there, so that flag and form are shared with CO_advTitaniumGP_TitaniumGP. The site handler seeds
' its lookup from a text box found through the sender's Tag. The customer class handler seeds from
' the next-customer form. Handler errors are shown in a message box, while gradient errors are
' ignored.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports Dynamics
Imports Microsoft.Dexterity
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Bridge
Imports VB = Microsoft.VisualBasic
Imports Excel = Microsoft.Office.Interop.Excel

Namespace A
	Partial Public Class CO_advTitaniumGP_tgpFunctions

		'****************************************************************************************************************************************************
		'* Lookup Actions
		'****************************************************************************************************************************************************
		Public Shared Sub CO_SiteLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				Dim GPForm As DexUIForm = Nothing
				Dim GPTextBox As TextBox = Nothing
				Dim CurrentValue As String = Nothing
				Dim GPSplit As String() = Nothing
				' The Tag is pipe-separated and needs at least five parts. For example,
				' "a|F|b|Row1|txtSite" gives form key F, container Row1 and text box txtSite.
				' Parts 0 and 2 are not read here. A shorter Tag throws and ends in the error box.
				GPSplit = sender.Tag().Split("|")
				GPForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(GPSplit(1))
				' TopMost is turned off so the lookup window can come in front of this form.
				GPForm.TopMost = False
				' The path is the "frmSOPLookupRowTabGP" control, then the control named by part
				' 3, then its first child, then the control named by part 4. The cast fails if
				' that control is not a TextBox.
				GPTextBox = DirectCast(GPForm.Controls("frmSOPLookupRowTabGP").Controls(GPSplit(3)).Controls(0).Controls(GPSplit(4)), TextBox)
				CurrentValue = GPTextBox.Text
				CO_advTitaniumGP_TitaniumGP.CO_ReturnToSiteLookup = True
				CO_advTitaniumGP_TitaniumGP.CO_SiteLookupForm.Open()
				' The whole Tag is kept so the lookup result can later be matched to the same text
				' box.
				CO_advTitaniumGP_TitaniumGP.CO_SiteLookupTag = CStr(sender.Tag())
				' The lookup's location field gets the current text. Running the Redisplay
				' button's validate then refreshes the list around that value.
				CO_advTitaniumGP_TitaniumGP.CO_SiteLookupForm.IvLocationLookup.LocationCode.Value = CurrentValue
				CO_advTitaniumGP_TitaniumGP.CO_SiteLookupForm.IvLocationLookup.RedisplayButton.RunValidate()
			Catch ex As Exception
				' The dialog result is not used. The box only reports the failure.
				Dim RibbonError As DialogResult = MessageBox.Show("Error: " & ex.Message, "CO_heaven", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End Sub

		Public Shared Sub CO_CustomerClassLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				Dim customerClass As String = CO_advTitaniumGP_TitaniumGP.CO_fNextCustID.CO_tClass.Text
				CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerClassLookup = True
				CO_advTitaniumGP_TitaniumGP.CO_CustomerClassLookupForm.Open()
				' The form has to be open before its Initialize procedure is invoked. The class
				' text typed on the next-customer form is passed as the third argument.
				CO_advTitaniumGP_TitaniumGP.CO_CustomerClassLookupForm.Procedures.Initialize.Invoke(1S, 1S, customerClass, "")
			Catch ex As Exception
				Dim RibbonError As DialogResult = MessageBox.Show("Error: " & ex.Message, "CO_heaven", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End Sub

		Public Shared Sub CO_EmployeeClassLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_ReturnToEmployeeClassLookup = True
				CO_advTitaniumGP_TitaniumGP.CO_EmployeeClassLookupForm.Open()
			Catch ex As Exception
				Dim RibbonError As DialogResult = MessageBox.Show("Error: " & ex.Message, "CO_heaven", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End Sub

		Public Shared Sub CO_VendorClassLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_ReturnToVendorClassLookup = True
				CO_advTitaniumGP_TitaniumGP.CO_VendorClassLookupForm.Open()
			Catch ex As Exception
				Dim RibbonError As DialogResult = MessageBox.Show("Error: " & ex.Message, "CO_heaven", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End Sub

		Public Shared Sub CO_ItemClassLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_ReturnToItemClassLookup = True
				CO_advTitaniumGP_TitaniumGP.CO_ItemClassLookupForm.Open()
			Catch ex As Exception
				Dim RibbonError As DialogResult = MessageBox.Show("Error: " & ex.Message, "CO_heaven", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End Sub

		Public Shared Sub CO_BackgroundGradient(ByRef e As Object, ByVal bottomColor As System.Drawing.Color, ByVal topColor As System.Drawing.Color)
			Try
				Dim graphics As System.Drawing.Graphics
				Dim brush As System.Drawing.Drawing2D.LinearGradientBrush
				' The gradient runs from the bottom edge to the top. A 400x300 window gives (400,300)
				' to (400,0).
				Dim pointStart As New System.Drawing.Point(e.Width, e.Height)
				Dim pointStop As New System.Drawing.Point(e.Width, 0)
				Dim rectangle As System.Drawing.Rectangle
				Dim rectanglef As System.Drawing.RectangleF
				' The brush runs from bottomColor at the bottom edge to topColor at the top.
				brush = New System.Drawing.Drawing2D.LinearGradientBrush(pointStart, pointStop, bottomColor, topColor)
				Try
					' e is late-bound. It must expose Width, Height, CreateGraphics and
					' ClientRectangle, or the call throws and nothing is painted.
					graphics = e.CreateGraphics()
					Try
						graphics.FillRectangle(brush, e.ClientRectangle)
					Finally
						graphics.Dispose()
					End Try
					graphics = Nothing
				Finally
					' The outer Finally disposes the brush even when CreateGraphics or
					' FillRectangle fails.
					brush.Dispose()
				End Try
			Catch ex As Exception
			End Try
		End Sub

	End Class
End Namespace
