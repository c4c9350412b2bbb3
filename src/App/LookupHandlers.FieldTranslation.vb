Namespace App

    Partial Friend Class LookupHandlers

#Region "Collections ANSI Helper"
        ''' <summary>
        ''' Maps a field or setting code to its value by comparing it with code strings read from
        ''' StringTable. A code with no match gives an empty string, not Nothing, so callers can
        ''' always call string members on the result.
        ''' </summary>
        Friend Shared Function Translate(ByVal fieldCode As String) As String
            ' Starts empty, so the empty string is the answer for any code no check below matches.
            Dim result As String = ""
            ' The checks below use plain VB string equality, so a Nothing fieldCode compares like
            ' an empty string. Whether case matters depends on the project's Option Compare
            ' setting. No trimming is done, so leading or trailing spaces in fieldCode stop it
            ' from matching a table string.
            Try
                ' These checks are separate If blocks, not an ElseIf chain. Every check runs on
                ' every call, and each one reads both strings from StringTable again. When a code
                ' matches more than one check, the last matching block sets the result. Keep this
                ' in mind when adding or reordering entries.
                If fieldCode = StringTable.ReadString(846942) Then
                    ' The result index is read only when its check matches, so a code that matches
                    ' nothing reads only the code side of each block. Example: a code equal only
                    ' to the table string at 846942 gets its result here, and no later block
                    ' changes it.
                    result = StringTable.ReadString(100988)
                End If
                ' Different indexes can still hold equal strings in the table, so the index
                ' numbers alone do not prove that a code matches just one block. When two code
                ' strings are equal, the value from the later block is the one returned.
                If fieldCode = StringTable.ReadString(846981) Then
                    ' Each assignment replaces result outright and nothing accumulates. The
                    ' returned value is therefore one table string or the empty start value.
                    result = StringTable.ReadString(102004)
                End If
                ' The same code is checked again further down with the same value, so that later
                ' check leaves the result as set here.
                If fieldCode = StringTable.ReadString(847000) Then
                    result = StringTable.ReadString(105182)
                End If
                ' To add a mapping, append a new If block. Placing it before an existing block
                ' with the same code string means the existing block still sets the final result.
                If fieldCode = StringTable.ReadString(847043) Then
                    result = StringTable.ReadString(101054)
                End If
                If fieldCode = StringTable.ReadString(847100) Then
                    result = StringTable.ReadString(101095)
                End If
                If fieldCode = StringTable.ReadString(847159) Then
                    result = StringTable.ReadString(101033)
                End If
                If fieldCode = StringTable.ReadString(847188) Then
                    result = StringTable.ReadString(101130)
                End If
                If fieldCode = StringTable.ReadString(847215) Then
                    result = StringTable.ReadString(101167)
                End If
                If fieldCode = StringTable.ReadString(847272) Then
                    result = StringTable.ReadString(101280)
                End If
                If fieldCode = StringTable.ReadString(847323) Then
                    result = StringTable.ReadString(101317)
                End If
                If fieldCode = StringTable.ReadString(847364) Then
                    result = StringTable.ReadString(102072)
                End If
                If fieldCode = StringTable.ReadString(847397) Then
                    result = StringTable.ReadString(847414)
                End If
                If fieldCode = StringTable.ReadString(847437) Then
                    result = StringTable.ReadString(101411)
                End If
                If fieldCode = StringTable.ReadString(847488) Then
                    result = StringTable.ReadString(101522)
                End If
                ' This check and the next one use the same pair of indexes, so a match assigns the
                ' same value twice and the repeat changes nothing. Example: a code equal to the
                ' string at 847545 returns the string at 101571.
                If fieldCode = StringTable.ReadString(847545) Then
                    result = StringTable.ReadString(101571)
                End If
                If fieldCode = StringTable.ReadString(847545) Then
                    result = StringTable.ReadString(101571)
                End If
                If fieldCode = StringTable.ReadString(847606) Then
                    result = StringTable.ReadString(101624)
                End If
                ' As with the pair above, this code is tested twice with the same value. Removing
                ' one copy would not change what is returned.
                If fieldCode = StringTable.ReadString(847639) Then
                    result = StringTable.ReadString(101665)
                End If
                If fieldCode = StringTable.ReadString(847639) Then
                    result = StringTable.ReadString(101665)
                End If
                If fieldCode = StringTable.ReadString(847680) Then
                    result = StringTable.ReadString(101698)
                End If
                If fieldCode = StringTable.ReadString(847739) Then
                    result = StringTable.ReadString(101878)
                End If
                If fieldCode = StringTable.ReadString(847762) Then
                    result = StringTable.ReadString(102132)
                End If
                If fieldCode = StringTable.ReadString(847803) Then
                    result = StringTable.ReadString(102202)
                End If
                If fieldCode = StringTable.ReadString(847854) Then
                    result = StringTable.ReadString(102239)
                End If
                If fieldCode = StringTable.ReadString(847897) Then
                    result = StringTable.ReadString(103280)
                End If
                If fieldCode = StringTable.ReadString(847946) Then
                    result = StringTable.ReadString(103065)
                End If
                If fieldCode = StringTable.ReadString(847993) Then
                    result = StringTable.ReadString(102810)
                End If
                If fieldCode = StringTable.ReadString(848018) Then
                    result = StringTable.ReadString(102841)
                End If
                If fieldCode = StringTable.ReadString(848051) Then
                    result = StringTable.ReadString(102880)
                End If
                If fieldCode = StringTable.ReadString(848106) Then
                    result = StringTable.ReadString(102917)
                End If
                If fieldCode = StringTable.ReadString(848161) Then
                    result = StringTable.ReadString(102293)
                End If
                If fieldCode = StringTable.ReadString(848206) Then
                    result = StringTable.ReadString(102446)
                End If
                If fieldCode = StringTable.ReadString(848245) Then
                    result = StringTable.ReadString(103309)
                End If
                If fieldCode = StringTable.ReadString(848288) Then
                    result = StringTable.ReadString(103863)
                End If
                If fieldCode = StringTable.ReadString(848329) Then
                    result = StringTable.ReadString(103571)
                End If
                If fieldCode = StringTable.ReadString(848382) Then
                    result = StringTable.ReadString(103612)
                End If
                If fieldCode = StringTable.ReadString(848461) Then
                    result = StringTable.ReadString(103679)
                End If
                ' These two code indexes break the ascending order of the surrounding blocks. Only
                ' a block's position in the sequence, not its index number, decides which match
                ' wins.
                If fieldCode = StringTable.ReadString(850357) Then
                    result = StringTable.ReadString(105968)
                End If
                If fieldCode = StringTable.ReadString(850432) Then
                    result = StringTable.ReadString(106001)
                End If
                If fieldCode = StringTable.ReadString(848524) Then
                    result = StringTable.ReadString(105713)
                End If
                ' The same code is checked three times in a row with the same value. A match reads
                ' and assigns that string three times, but the returned value is the same as with
                ' one check.
                If fieldCode = StringTable.ReadString(848563) Then
                    result = StringTable.ReadString(103818)
                End If
                If fieldCode = StringTable.ReadString(848563) Then
                    result = StringTable.ReadString(103818)
                End If
                If fieldCode = StringTable.ReadString(848563) Then
                    result = StringTable.ReadString(103818)
                End If
                ' On a match this sets result to the same table string the code was compared with.
                ' The next block tests the same code and replaces that value, so it is never
                ' returned unless an exception occurs between the two blocks.
                If fieldCode = StringTable.ReadString(848614) Then
                    result = StringTable.ReadString(848614)
                End If
                ' This code is also checked in the block above. This block runs later, so its
                ' value is the one returned on a match.
                If fieldCode = StringTable.ReadString(848614) Then
                    result = StringTable.ReadString(104359)
                End If
                If fieldCode = StringTable.ReadString(848661) Then
                    result = StringTable.ReadString(104457)
                End If
                If fieldCode = StringTable.ReadString(848702) Then
                    result = StringTable.ReadString(104269)
                End If
                If fieldCode = StringTable.ReadString(848755) Then
                    result = StringTable.ReadString(104044)
                End If
                If fieldCode = StringTable.ReadString(848814) Then
                    result = StringTable.ReadString(104183)
                End If
                If fieldCode = StringTable.ReadString(848863) Then
                    result = StringTable.ReadString(104780)
                End If
                If fieldCode = StringTable.ReadString(848924) Then
                    result = StringTable.ReadString(103929)
                End If
                If fieldCode = StringTable.ReadString(848975) Then
                    result = StringTable.ReadString(105153)
                End If
                If fieldCode = StringTable.ReadString(849022) Then
                    result = StringTable.ReadString(104527)
                End If
                If fieldCode = StringTable.ReadString(847000) Then
                    result = StringTable.ReadString(105182)
                End If
                If fieldCode = StringTable.ReadString(849081) Then
                    result = StringTable.ReadString(104589)
                End If
                If fieldCode = StringTable.ReadString(849138) Then
                    result = StringTable.ReadString(102268)
                End If
                If fieldCode = StringTable.ReadString(849199) Then
                    result = StringTable.ReadString(105600)
                End If
                If fieldCode = StringTable.ReadString(849234) Then
                    result = StringTable.ReadString(104408)
                End If
                If fieldCode = StringTable.ReadString(849287) Then
                    result = StringTable.ReadString(105302)
                End If
                If fieldCode = StringTable.ReadString(849338) Then
                    result = StringTable.ReadString(105244)
                End If
                If fieldCode = StringTable.ReadString(849379) Then
                    result = StringTable.ReadString(105335)
                End If
                If fieldCode = StringTable.ReadString(849434) Then
                    result = StringTable.ReadString(105372)
                End If
                If fieldCode = StringTable.ReadString(849481) Then
                    result = StringTable.ReadString(105418)
                End If
                If fieldCode = StringTable.ReadString(849542) Then
                    result = StringTable.ReadString(105273)
                End If
                If fieldCode = StringTable.ReadString(849589) Then
                    result = StringTable.ReadString(101952)
                End If
                If fieldCode = StringTable.ReadString(849618) Then
                    result = StringTable.ReadString(105540)
                End If
                If fieldCode = StringTable.ReadString(849659) Then
                    result = StringTable.ReadString(105565)
                End If
                If fieldCode = StringTable.ReadString(850495) Then
                    result = StringTable.ReadString(102952)
                End If
                If fieldCode = StringTable.ReadString(849692) Then
                    result = StringTable.ReadString(105631)
                End If
                If fieldCode = StringTable.ReadString(849727) Then
                    result = StringTable.ReadString(105666)
                End If
                ' This result index lies well outside the range the neighbouring results use. It
                ' is read in the same way, and an exception from the read goes to the Catch like
                ' any other.
                If fieldCode = StringTable.ReadString(849768) Then
                    result = StringTable.ReadString(842116)
                End If
                If fieldCode = StringTable.ReadString(849845) Then
                    result = StringTable.ReadString(105746)
                End If
                If fieldCode = StringTable.ReadString(849880) Then
                    result = StringTable.ReadString(105787)
                End If
                If fieldCode = StringTable.ReadString(849901) Then
                    result = StringTable.ReadString(105820)
                End If
                If fieldCode = StringTable.ReadString(849954) Then
                    result = StringTable.ReadString(105890)
                End If
                If fieldCode = StringTable.ReadString(849991) Then
                    result = StringTable.ReadString(104722)
                End If
                If fieldCode = StringTable.ReadString(850564) Then
                    result = StringTable.ReadString(104687)
                End If
                ' The value for this code comes from an index next to the code indexes instead of
                ' the usual result range. The function returns whatever string the table holds
                ' there, unchanged.
                If fieldCode = StringTable.ReadString(850615) Then
                    result = StringTable.ReadString(850674)
                End If
                If fieldCode = StringTable.ReadString(850709) Then
                    result = StringTable.ReadString(105933)
                End If
                If fieldCode = StringTable.ReadString(850764) Then
                    result = StringTable.ReadString(104813)
                End If
                ' Unlike the codes above, these lookups use lower table indexes. Their position at
                ' the end still means they override any earlier match of the same code.
                If fieldCode = StringTable.ReadString(109533) Then
                    result = StringTable.ReadString(110303)
                End If
                ' The last two results also come from the upper index range. Because these are the
                ' final blocks, no later check can overwrite a match here.
                If fieldCode = StringTable.ReadString(109377) Then
                    result = StringTable.ReadString(850797)
                End If
                ' This is the very last check, so a match on this code always decides the result,
                ' whatever any earlier block matched.
                If fieldCode = StringTable.ReadString(109663) Then
                    result = StringTable.ReadString(850814)
                End If

                If Not fieldCode.Trim = "" And result.Trim = "" Then
                End If

            Catch ex As Exception
                ' Any exception raised after the Try starts, including one from a StringTable
                ' read, ends the remaining checks. The user sees a message built from a table
                ' prefix plus the exception text. Nothing is rethrown, so the caller still gets a
                ' string: whatever result held when the error occurred, which is empty if no check
                ' had matched yet.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) & ex.Message,
                          StringTable.ReadString(123840),
                          0,
                          0,
                          "",
                          Nothing,
                          StringTable.ReadString(12546))
            End Try
            ' Setting the function name and then returning it yields the same value as returning
            ' result directly. This line is reached both after a normal run and after the Catch
            ' block.
            Translate = result
            ' Callers get the same empty string in three cases: an unmatched code, a code whose
            ' table value is empty, and an error raised before any match. An empty result alone
            ' does not tell these cases apart.
            Return Translate
        End Function
#End Region

    End Class

End Namespace
