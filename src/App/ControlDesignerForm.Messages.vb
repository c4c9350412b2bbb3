Namespace App
    Partial Friend Class ControlDesignerForm
        Inherits Form

        ''' <summary>
        ''' Joins key, caption, text and detail between fixed StringTable pieces. If any argument is
        ''' Nothing, its Trim call throws before message is first assigned, and the caller gets the
        ''' empty string.
        ''' </summary>
        Private Function BuildMessage(ByVal pKey As String, _
                                      ByVal pCaption As String, _
                                      ByVal pText As String, _
                                      ByVal pDetail As String) As String
            Dim message As String = ""
            Try
                ' Both removals run on the trimmed text, so the value sent out has no outer
                ' whitespace.
                pText = Replace(Replace(pText.Trim(), StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "")
                pDetail = Replace(Replace(pDetail.Trim(), StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "")
                ' The key is trimmed and wrapped first, and PadOrTruncate gets width 14 for that
                ' whole wrapped string, not for the bare key.
                message = StringTable.ReadString(3938462) & LookupHandlers.PadOrTruncate(StringTable.ReadString(18808) & pKey.Trim() & StringTable.ReadString(18808), 14) & StringTable.ReadString(836316) & pCaption.Trim() & StringTable.ReadString(3938545) & pText & StringTable.ReadString(3938725)
                ' The check trims again, so a detail that is only whitespace after the removals
                ' still counts as empty and adds no detail section.
                If pDetail.Trim() <> "" Then
                    message = message & StringTable.ReadString(3938734) & pDetail & StringTable.ReadString(3938813)
                End If
                ' The closing piece is appended whether or not a detail section was added.
                message &= StringTable.ReadString(836228)
            Catch ex As Exception

            Finally
                ' Setting the result in Finally means a value is returned even after a caught
                ' exception.
                BuildMessage = message
            End Try
        End Function

        ''' <summary>
        ''' Builds a multi-line variant with no caption. Line breaks are ControlChars.Cr alone, and
        ''' tabs indent the continuation lines. The key appears raw near the start and again
        ''' trimmed, wrapped and fitted to width 14.
        ''' </summary>
        Private Function BuildFormattedMessage(ByVal pKey As String, _
                                               ByVal pText As String, _
                                               ByVal pDetail As String) As String
            Dim message As String = ""
            Try
                ' Same cleaning as in BuildMessage: trim first, then remove both StringTable
                ' pieces from text and detail.
                pText = Replace(Replace(pText.Trim(), StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "")
                pDetail = Replace(Replace(pDetail.Trim(), StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "")
                ' IIf evaluates both branches before choosing, so pDetail.Trim() runs either way.
                ' A blank detail such as "  " selects the single fixed piece, and otherwise the
                ' trimmed detail is wrapped between two pieces.
                message = StringTable.ReadString(3938818) + pKey + StringTable.ReadString(3938923) + Replace(Replace(pText, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "") + StringTable.ReadString(794799) _
                    + IIf(pDetail.Trim() = "", StringTable.ReadString(3938984), StringTable.ReadString(3939003) + pDetail.Trim() + StringTable.ReadString(18808)) _
                    + StringTable.ReadString(3939024) + ControlChars.Cr _
                    + StringTable.ReadString(3939031) + ControlChars.Cr + ControlChars.Tab _
                    + StringTable.ReadString(3939096) + LookupHandlers.PadOrTruncate(StringTable.ReadString(18808) + pKey.Trim() + StringTable.ReadString(18808), 14) _
                    + StringTable.ReadString(826807) + ControlChars.Cr + ControlChars.Tab _
                    + StringTable.ReadString(3939111) + ControlChars.Cr + ControlChars.Tab _
                    + StringTable.ReadString(3939200) + pText + StringTable.ReadString(827095) + ControlChars.Cr
                ' A non-blank detail therefore appears twice in the result: once inside the IIf
                ' section and once in this appended block.
                If pDetail.Trim() <> "" Then
                    message = message & StringTable.ReadString(3938734) & pDetail & StringTable.ReadString(3938813)
                End If
                message &= StringTable.ReadString(836228)
            Catch ex As Exception

            Finally
                ' An exception before the first assignment to message leaves it empty, so the
                ' caller receives "".
                BuildFormattedMessage = message
            End Try
        End Function
    End Class
End Namespace
