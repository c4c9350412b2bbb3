' Lets the user nudge and resize this form from the keyboard while keeping running totals in the
' CO_Adj counters shared with the rest of the class. The KeyDown handler either passes Alt+PageUp
' to CO_ExtendWindow, or reads the screen rectangles of the form and of the window at
' CO_ParentHwnd, turns them into offsets from the parent, and calls CO_MoveWindow once for each
' key test that matches. Each pass is logged before and after through CO_DebugWindow, and any
' exception ends in a message box.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Every branch below reads CO_rMe as captured once at the start. When several tests match one
    ''' key press, each CO_MoveWindow call starts from the same original rectangle and the last call
    ''' decides the final bounds, while the CO_Adj counters add up every matched step.
    ''' </summary>
    Private Sub CO_frmElastic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' tmpLeft and tmpTop become the origin subtracted from screen coordinates. For example,
        ' CO_initLeftAdj 4 and a parent left of 100 give 104, so a form at screen left 150 moved 5
        ' left is placed at 150 - 5 - 104 = 41.
        Dim tmpLeft As Integer = Me.CO_initLeftAdj
        Dim tmpTop As Integer = Me.CO_initTopAdj
        Try
            If e.KeyCode = Keys.PageUp AndAlso e.Modifiers = Keys.Alt Then
                CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(Me.CO_pScreenTitle, Me)
            Else
                Dim ok As Integer
                ' The results in ok are not checked; the branches below depend on CO_rMe and
                ' CO_rParent being filled by these two calls.
                ok = CO_advTitaniumGP_TitaniumGP.CO_GetWindowRect(Me.Handle, CO_rMe)
                ok = CO_advTitaniumGP_TitaniumGP.CO_GetWindowRect(CO_ParentHwnd, CO_rParent)
                ' Adding the parent's screen corner makes the later screen-based rectangles come
                ' out as positions relative to the parent.
                tmpLeft = tmpLeft + CO_rParent.CO_left
                tmpTop = tmpTop + CO_rParent.CO_top
                CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("WindowSizePre", "Top=" & Me.Top.ToString & "," & _
                "Left=" & Me.Left.ToString & "," & _
                "Width=" & Me.Width.ToString & "," & _
                "Height=" & Me.Height.ToString & "," & _
                "CO_rMe.CO_Top=" & CO_rMe.CO_top.ToString & "," & _
                "CO_rMe.CO_Left=" & CO_rMe.CO_left.ToString & "," & _
                "CO_rMe.CO_Width=" & CO_rMe.CO_Width().ToString & "," & _
                "CO_rMe.CO_Height=" & CO_rMe.CO_Height().ToString & "," & _
                "CO_AdjTop=" & CO_AdjTop.ToString & "," & _
                "CO_AdjLeft=" & CO_AdjLeft.ToString & "," & _
                "CO_AdjWidth=" & CO_AdjWidth.ToString & "," & _
                "CO_AdjHeight=" & CO_AdjHeight.ToString & "," & _
                "CO_rParent.CO_Top=" & CO_rParent.CO_top.ToString & "," & _
                "CO_rParent.CO_Left=" & CO_rParent.CO_left.ToString & "," & _
                "CO_rParent.CO_Width=" & CO_rParent.CO_Width().ToString & "," & _
                "CO_rParent.CO_Height=" & CO_rParent.CO_Height().ToString & "," & _
                "")

                ' Ctrl+NumPad0 restores the stored CO_CurPos bounds offset by the parent's corner
                ' alone and clears the size counters, leaving CO_AdjLeft and CO_AdjTop unchanged.
                ' The masked tests below still run afterwards for the same key.
                If (e.KeyCode = Keys.NumPad0 AndAlso e.Modifiers = Keys.Control) Then
                    Dim ok2 As Boolean = CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rParent.CO_left + CO_CurPosLeft, CO_rParent.CO_top + CO_CurPosTop, CO_CurPosWidth, CO_CurPosHeight, True)
                    CO_AdjWidth = 0
                    CO_AdjHeight = 0
                End If

                ' These four tests compare masked bits of KeyCode and ignore Modifiers, so they
                ' also fire together with the Alt and Alt+Shift tests below. The masks overlap:
                ' &H800F contains every bit of the other three, and &H800D contains &H800C. A code
                ' that passes the &H800F test therefore passes all four, so the moves are not
                ' exclusive.
                If (e.KeyCode And &H800F) = &H800F Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - 5 - tmpLeft, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width(), CO_rMe.CO_Height(), True)
                    CO_AdjLeft = CO_AdjLeft - 5
                End If
                If (e.KeyCode And &H800E) = &H800E Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left + 5 - tmpLeft, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width(), CO_rMe.CO_Height(), True)
                    CO_AdjLeft = CO_AdjLeft + 5
                End If
                If (e.KeyCode And &H800C) = &H800C Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top - 5 - tmpTop, CO_rMe.CO_Width(), CO_rMe.CO_Height(), True)
                    CO_AdjTop = CO_AdjTop - 5
                End If
                If (e.KeyCode And &H800D) = &H800D Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top + 5 - tmpTop, CO_rMe.CO_Width(), CO_rMe.CO_Height(), True)
                    CO_AdjTop = CO_AdjTop + 5
                End If

                ' With exactly Alt held, these tests change the size by 5 and shift the near edge
                ' the opposite way so the far edge stays put. For example, the &H800E case moves
                ' left by 5 and widens by 5, so left + width is unchanged. Modifiers must equal
                ' Alt alone, so Alt+Shift never reaches these tests.
                If (e.KeyCode And &H800E) = &H800E AndAlso e.Modifiers = Keys.Alt Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft - 5, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width() + 5, CO_rMe.CO_Height(), True)
                    CO_AdjWidth = CO_AdjWidth + 5
                End If

                If (e.KeyCode And &H800F) = &H800F AndAlso e.Modifiers = Keys.Alt Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft + 5, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width() - 5, CO_rMe.CO_Height(), True)
                    CO_AdjWidth = CO_AdjWidth - 5
                End If

                If (e.KeyCode And &H800C) = &H800C AndAlso e.Modifiers = Keys.Alt Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top - tmpTop - 5, CO_rMe.CO_Width(), CO_rMe.CO_Height() + 5, True)
                    CO_AdjHeight = CO_AdjHeight + 5
                End If

                If (e.KeyCode And &H800D) = &H800D AndAlso e.Modifiers = Keys.Alt Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top - tmpTop + 5, CO_rMe.CO_Width(), CO_rMe.CO_Height() - 5, True)
                    CO_AdjHeight = CO_AdjHeight - 5
                End If

                ' With Alt+Shift, the position stays and only the width or height changes by 5,
                ' which moves the right or bottom edge. CO_AdjLeft or CO_AdjTop still changes by 5
                ' in the opposite direction to the size counter.
                If (e.KeyCode And &H800E) = &H800E AndAlso (e.Modifiers = (Keys.Alt + Keys.Shift)) Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width() - 5, CO_rMe.CO_Height(), True)
                    CO_AdjLeft = CO_AdjLeft + 5
                    CO_AdjWidth = CO_AdjWidth - 5
                End If

                If (e.KeyCode And &H800F) = &H800F AndAlso (e.Modifiers = (Keys.Alt + Keys.Shift)) Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width() + 5, CO_rMe.CO_Height(), True)
                    CO_AdjLeft = CO_AdjLeft - 5
                    CO_AdjWidth = CO_AdjWidth + 5
                End If

                If (e.KeyCode And &H800C) = &H800C AndAlso (e.Modifiers = (Keys.Alt + Keys.Shift)) Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width(), CO_rMe.CO_Height() - 5, True)
                    CO_AdjTop = CO_AdjTop + 5
                    CO_AdjHeight = CO_AdjHeight - 5
                End If

                If (e.KeyCode And &H800D) = &H800D AndAlso (e.Modifiers = (Keys.Alt + Keys.Shift)) Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(Me.Handle, CO_rMe.CO_left - tmpLeft, CO_rMe.CO_top - tmpTop, CO_rMe.CO_Width(), CO_rMe.CO_Height() + 5, True)
                    CO_AdjTop = CO_AdjTop - 5
                    CO_AdjHeight = CO_AdjHeight + 5
                End If

                ' CO_rMe is not re-read after the moves, so this log pairs the pre-move rectangle
                ' with the updated CO_Adj counters. Only the form properties such as Me.Top can
                ' show the new bounds here.
                CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("WindowSizePost", "Top=" & Me.Top.ToString & "," & _
                "Left=" & Me.Left.ToString & "," & _
                "Width=" & Me.Width.ToString & "," & _
                "Height=" & Me.Height.ToString & "," & _
                "CO_rMe.CO_Top=" & CO_rMe.CO_top.ToString & "," & _
                "CO_rMe.CO_Left=" & CO_rMe.CO_left.ToString & "," & _
                "CO_rMe.CO_Width=" & CO_rMe.CO_Width().ToString & "," & _
                "CO_rMe.CO_Height=" & CO_rMe.CO_Height().ToString & "," & _
                "CO_AdjTop=" & CO_AdjTop.ToString & "," & _
                "CO_AdjLeft=" & CO_AdjLeft.ToString & "," & _
                "CO_AdjWidth=" & CO_AdjWidth.ToString & "," & _
                "CO_AdjHeight=" & CO_AdjHeight.ToString & "," & _
                "CO_rParent.CO_Top=" & CO_rParent.CO_top.ToString & "," & _
                "CO_rParent.CO_Left=" & CO_rParent.CO_left.ToString & "," & _
                "CO_rParent.CO_Width=" & CO_rParent.CO_Width().ToString & "," & _
                "CO_rParent.CO_Height=" & CO_rParent.CO_Height().ToString & "," & _
                "")
            End If
        Catch ex As System.Exception
            ' Any exception from the window calls or the logging is shown and then swallowed. The
            ' key press has no further effect, and the counters keep whatever steps were already
            ' applied.
            MessageBox.Show("Attempt a debug window from: " & ex.Message.ToString, "Error")
        End Try
    End Sub
End Class
End Namespace
