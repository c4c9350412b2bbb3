' Installs database objects for the selected sites and then for the server, showing a wait form
' while the statements run. RunScripts reads site names through a query, keeps the ones listed in
' siteList and builds one batch of statements per kept site from StringTable entries and
' DictionaryAddIn field keys. It runs each batch, then a server-level batch, and then, when one
' site took the custom block, a set of image inserts, all on the shared
' DictionaryAddIn.Connection. The call ends with one statement naming the database. On an
' exception it fills ErrorMessage, closes the three DictionaryAddIn connections and returns False.
' HasRequiredFiles checks, for one version string, that two files exist beside the running
' assembly.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Imaging

Namespace App
''' <summary>
''' Opens no connection of its own: every statement goes through DictionaryAddIn.Connection, and the
''' two public fields carry diagnostic text out of RunScripts.
''' </summary>
Friend Class DatabaseInstaller
    ''' <summary>
    ''' Cleared near the start of each RunScripts call and set only in its catch block. After a
    ''' False return it is empty for a blank siteList and non-empty for a failure.
    ''' </summary>
    Public ErrorMessage As String
    ''' <summary>
    ''' Set to each statement just before it runs, so after a failure in the per-site or server
    ''' batch it holds the statement that threw. It is not reset at the start of a call, and the
    ''' image inserts never set it. A failure during the image inserts therefore reports it empty,
    ''' and a failure before the first statement reports whatever an earlier call left.
    ''' </summary>
    Public LastCommand As String
    ''' <summary>
    ''' Returns a Boolean boxed in Object. It is True only when every step through the final
    ''' statement has run, and False for a blank siteList or any exception. addCustomFields matters
    ''' only for the site whose trimmed name equals string 39371.
    ''' </summary>
    Function RunScripts(ByVal siteList As String, Optional ByVal addCustomFields As Boolean = True) As Object

        ' One command object serves the site query and both batches; its text and timeout are
        ' overwritten before each run.
        Dim cCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim cDR As SqlClient.SqlDataReader

        ' i is reused as the match counter, as the batch index in every phase, and in the catch
        ' message.
        Dim i As Integer
        Dim r_DatabaseName As String
        ' Sized for 4001 entries but replaced by a 1001-slot array for each site. When no site
        ' matches, the server batch writes into this first array.
        Dim commands(4000) As String
        Dim siteNames As String()
        Dim currentSite As String = ""
        ' Created before the Try so the Finally can close it on every exit, including the early
        ' return that comes before it is shown.
        Dim waitForm As New WaitSplash
        Dim customFieldsAdded As Boolean = False
        Dim result As Object

        result = False
        Try

            DictionaryAddIn.EnsureConnected(False)

            ErrorMessage = ""

            ' A blank list returns False with ErrorMessage still empty, which lets the caller tell
            ' it apart from a failure. A Nothing siteList throws here and is reported through the
            ' catch.
            If siteList.Trim() = "" Then

                Return result
            End If
            ' Captured before any statement runs. The server batch ends by joining prefix 19014 to
            ' this value.
            r_DatabaseName = DictionaryAddIn.DatabaseName.ToString.Trim
            DictionaryAddIn.EnsureConnected(False)
            cCmd.Connection = DictionaryAddIn.Connection
            cCmd.CommandType = CommandType.Text
            ' ServerName2 is placed between strings 18818 and 18859. Only column 0 of each
            ' returned row is read.
            cCmd.CommandText = StringTable.ReadString(18818) & DictionaryAddIn.ServerName2 & StringTable.ReadString(18859)
            cCmd.CommandTimeout = 60
            cDR = cCmd.ExecuteReader

            i = 0
            ' The empty placeholder stays when no row matches. The site loop then stops on it at
            ' once, so no per-site batch runs, but the server batch still does.
            ReDim siteNames(0)
            siteNames(0) = ""

            Do While cDR.Read()
                ' A site counts as selected only when its trimmed name followed by separator 18986
                ' appears in siteList, so the list needs the separator after every name, including
                ' the last. The separator is also put before the name and before siteList, so name
                ' "B" plus separator does not match inside "AB" plus separator. A name returned
                ' twice gets its batch run twice.
                If (StringTable.ReadString(18986) & siteList).Contains(StringTable.ReadString(18986) & cDR.Item(0).ToString.Trim & StringTable.ReadString(18986)) And cDR.Item(0).ToString.Trim <> "" Then
                    ' ReDim Preserve grows the array by one slot per match, copying the existing
                    ' entries each time.
                    ReDim Preserve siteNames(i)
                    ' The untrimmed value is stored; the trimmed form was used only for matching.
                    siteNames(i) = cDR.Item(0)

                    i = i + 1

                End If
            Loop
            ' The reader must be closed before cCmd runs any other statement, because a
            ' SqlConnection cannot execute a command while a reader on it is still open.
            cDR.Close()
            cDR = Nothing
            ' AutoClose is off and Show is called explicitly, then DoEvents lets the form paint
            ' before the long blocking run. The Finally closes it.
            waitForm.Name = StringTable.ReadString(18989)
            waitForm.AutoClose = False
            waitForm.Show()
            Application.DoEvents()
            For Each currentSite In siteNames
                ' Only the placeholder can be blank here, since every matched name was non-blank
                ' once trimmed. Exit For ends the whole site loop, not just this pass.
                If currentSite.Trim = "" Then Exit For

                ' A fresh array of 1001 slots per site keeps one site's commands out of the next.
                ' The field loop leaves i at 161 (17 + 24 × 6). The custom block adds 74 more, so
                ' i reaches at most 235.
                ReDim commands(1000)
                i = 0
                ' Entry 0 of every batch joins prefix 19014 to the untrimmed site name, so it runs
                ' before the fixed statements in entries 1 to 16.
                commands(i) = StringTable.ReadString(19014) + currentSite
                Application.DoEvents()

                i = i + 1
                commands(i) = StringTable.ReadString(19023)
                i = i + 1
                commands(i) = StringTable.ReadString(19383)
                i = i + 1
                commands(i) = StringTable.ReadString(19683)
                i = i + 1
                commands(i) = StringTable.ReadString(20965)
                i = i + 1
                commands(i) = StringTable.ReadString(24549)
                i = i + 1
                commands(i) = StringTable.ReadString(25519)
                i = i + 1
                commands(i) = StringTable.ReadString(29629)
                i = i + 1
                commands(i) = StringTable.ReadString(31329)
                i = i + 1
                commands(i) = StringTable.ReadString(31835)
                i = i + 1
                commands(i) = StringTable.ReadString(32191)
                i = i + 1
                commands(i) = StringTable.ReadString(32541)
                i = i + 1
                commands(i) = StringTable.ReadString(32883)
                i = i + 1
                commands(i) = StringTable.ReadString(33273)
                i = i + 1
                commands(i) = StringTable.ReadString(37241)
                i = i + 1
                commands(i) = StringTable.ReadString(37338)
                i = i + 1
                commands(i) = StringTable.ReadString(38880)
                i = i + 1

                ' fieldKeys has 51 slots and fieldPrefixes has 7, but only 24 keys and 6 prefixes
                ' are filled and read, matching the loop bounds 0 To 23 and 0 To 5. Adding a key
                ' or prefix needs the bound raised too, and the batch must stay within the
                ' 1001-slot array.
                Dim fieldKeys(50) As String
                Dim fieldPrefixes(6) As String
                fieldKeys(0) = DictionaryAddIn.MessageKey01
                fieldKeys(1) = DictionaryAddIn.Choice42
                fieldKeys(2) = DictionaryAddIn.MessageKey02
                fieldKeys(3) = DictionaryAddIn.MessageKey04
                fieldKeys(4) = DictionaryAddIn.MessageKey05
                fieldKeys(5) = DictionaryAddIn.MessageKey10
                fieldKeys(6) = DictionaryAddIn.MessageKey17
                fieldKeys(7) = DictionaryAddIn.MessageKey18
                fieldKeys(8) = DictionaryAddIn.MessageKey20
                fieldKeys(9) = DictionaryAddIn.MessageKey22
                fieldKeys(10) = DictionaryAddIn.MessageKey23
                fieldKeys(11) = DictionaryAddIn.MessageKey32
                fieldKeys(12) = DictionaryAddIn.MessageKey35
                fieldKeys(13) = DictionaryAddIn.Choice45
                fieldKeys(14) = DictionaryAddIn.MessageKey40
                fieldKeys(15) = DictionaryAddIn.MessageKey41
                fieldKeys(16) = DictionaryAddIn.MessageKey42
                fieldKeys(17) = DictionaryAddIn.Choice50
                fieldKeys(18) = DictionaryAddIn.Choice49
                fieldKeys(19) = DictionaryAddIn.MessageKey39
                fieldKeys(20) = DictionaryAddIn.MessageKey44
                fieldKeys(21) = DictionaryAddIn.MessageKey48
                fieldKeys(22) = DictionaryAddIn.MessageKey49
                fieldKeys(23) = DictionaryAddIn.MessageKey51
                ' fieldPrefixes(5) is string 11077, the same value the IIf in the loop compares
                ' against.
                fieldPrefixes(0) = StringTable.ReadString(12713)
                fieldPrefixes(1) = StringTable.ReadString(38973)
                fieldPrefixes(2) = StringTable.ReadString(38996)
                fieldPrefixes(3) = StringTable.ReadString(39011)
                fieldPrefixes(4) = StringTable.ReadString(12739)
                fieldPrefixes(5) = StringTable.ReadString(11077)
                ' Keys form the outer loop, so the six prefix statements for one key sit together.
                ' Key 0 fills entries 17 to 22, key 1 fills 23 to 28, and key 23 fills 155 to 160.
                For keyIndex As Integer = 0 To 23

                    For prefixIndex As Integer = 0 To 5
                        ' Each statement names the prefix and the key twice. The IIf picks string
                        ' 39348 when the prefix equals string 11077, which is always true for
                        ' prefixIndex 5, and picks 39355 otherwise.
                        commands(i) = StringTable.ReadString(39024) + fieldPrefixes(prefixIndex) + StringTable.ReadString(39131) + fieldKeys(keyIndex) + StringTable.ReadString(39164) + fieldPrefixes(prefixIndex) + StringTable.ReadString(39328) + fieldKeys(keyIndex) + StringTable.ReadString(39335) + IIf(fieldPrefixes(prefixIndex) = StringTable.ReadString(11077), StringTable.ReadString(39348), StringTable.ReadString(39355)) + StringTable.ReadString(39364)
                        i = i + 1
                    Next
                Next
                ' Trim is needed because stored names keep their whitespace. Once any site passes
                ' this test, customFieldsAdded stays True for the rest of the call, and that later
                ' triggers the image inserts after the server batch.
                If Trim(currentSite) = StringTable.ReadString(39371) And addCustomFields Then
                    customFieldsAdded = True
                    commands(i) = StringTable.ReadString(39378)
                    i = i + 1
                    commands(i) = StringTable.ReadString(39702)
                    i = i + 1
                    commands(i) = StringTable.ReadString(40010)
                    i = i + 1
                    commands(i) = StringTable.ReadString(40342)
                    i = i + 1
                    commands(i) = StringTable.ReadString(40650)
                    i = i + 1
                    commands(i) = StringTable.ReadString(40922)
                    i = i + 1
                    commands(i) = StringTable.ReadString(41174)
                    i = i + 1
                    commands(i) = StringTable.ReadString(41474)
                    i = i + 1
                    commands(i) = StringTable.ReadString(41754)
                    i = i + 1
                    commands(i) = StringTable.ReadString(42046)
                    i = i + 1
                    commands(i) = StringTable.ReadString(42366)
                    i = i + 1
                    commands(i) = StringTable.ReadString(43258)
                    i = i + 1
                    commands(i) = StringTable.ReadString(44462)
                    i = i + 1
                    commands(i) = StringTable.ReadString(45026)
                    i = i + 1
                    commands(i) = StringTable.ReadString(45992)
                    i = i + 1
                    commands(i) = StringTable.ReadString(46796)
                    i = i + 1
                    commands(i) = StringTable.ReadString(47056)
                    i = i + 1
                    commands(i) = StringTable.ReadString(47832)
                    i = i + 1
                    commands(i) = StringTable.ReadString(48074)
                    i = i + 1
                    commands(i) = StringTable.ReadString(49168)
                    i = i + 1
                    commands(i) = StringTable.ReadString(50974)
                    i = i + 1
                    commands(i) = StringTable.ReadString(52282)
                    i = i + 1
                    commands(i) = StringTable.ReadString(55284)
                    i = i + 1
                    commands(i) = StringTable.ReadString(55744)
                    i = i + 1
                    commands(i) = StringTable.ReadString(56218)
                    i = i + 1
                    commands(i) = StringTable.ReadString(56720)
                    i = i + 1
                    commands(i) = StringTable.ReadString(57174)
                    i = i + 1
                    commands(i) = StringTable.ReadString(57628)
                    i = i + 1
                    commands(i) = StringTable.ReadString(58050)
                    i = i + 1
                    commands(i) = StringTable.ReadString(58408)
                    i = i + 1
                    commands(i) = StringTable.ReadString(58862)
                    i = i + 1
                    commands(i) = StringTable.ReadString(59334)
                    i = i + 1
                    commands(i) = StringTable.ReadString(59770)
                    i = i + 1
                    commands(i) = StringTable.ReadString(60210)
                    i = i + 1
                    commands(i) = StringTable.ReadString(60678)
                    i = i + 1
                    commands(i) = StringTable.ReadString(61122)
                    i = i + 1
                    commands(i) = StringTable.ReadString(61584)
                    i = i + 1
                    commands(i) = StringTable.ReadString(62046)
                    i = i + 1
                    commands(i) = StringTable.ReadString(62516)
                    i = i + 1
                    commands(i) = StringTable.ReadString(62952)
                    i = i + 1
                    commands(i) = StringTable.ReadString(63390)
                    i = i + 1
                    commands(i) = StringTable.ReadString(63846)
                    i = i + 1
                    commands(i) = StringTable.ReadString(64288)
                    i = i + 1
                    commands(i) = StringTable.ReadString(64748)
                    i = i + 1
                    commands(i) = StringTable.ReadString(65184)
                    i = i + 1
                    commands(i) = StringTable.ReadString(65622)
                    i = i + 1
                    commands(i) = StringTable.ReadString(66086)
                    i = i + 1
                    commands(i) = StringTable.ReadString(66490)
                    i = i + 1
                    commands(i) = StringTable.ReadString(66694)
                    i = i + 1
                    commands(i) = StringTable.ReadString(66890)
                    i = i + 1
                    commands(i) = StringTable.ReadString(67084)
                    i = i + 1
                    commands(i) = StringTable.ReadString(67262)
                    i = i + 1
                    commands(i) = StringTable.ReadString(67430)
                    i = i + 1
                    commands(i) = StringTable.ReadString(67580)
                    i = i + 1
                    commands(i) = StringTable.ReadString(67720)
                    i = i + 1
                    commands(i) = StringTable.ReadString(67866)
                    i = i + 1
                    commands(i) = StringTable.ReadString(68026)
                    i = i + 1
                    commands(i) = StringTable.ReadString(68170)
                    i = i + 1
                    commands(i) = StringTable.ReadString(68352)
                    i = i + 1
                    commands(i) = StringTable.ReadString(68538)
                    i = i + 1
                    commands(i) = StringTable.ReadString(68706)
                    i = i + 1
                    commands(i) = StringTable.ReadString(68892)
                    i = i + 1
                    commands(i) = StringTable.ReadString(69054)
                    i = i + 1
                    commands(i) = StringTable.ReadString(69179)
                    i = i + 1
                    commands(i) = StringTable.ReadString(69325)
                    i = i + 1
                    commands(i) = StringTable.ReadString(69471)
                    i = i + 1
                    commands(i) = StringTable.ReadString(69617)
                    i = i + 1
                    commands(i) = StringTable.ReadString(69767)
                    i = i + 1
                    commands(i) = StringTable.ReadString(69913)
                    i = i + 1
                    commands(i) = StringTable.ReadString(70079)
                    i = i + 1
                    commands(i) = StringTable.ReadString(70235)
                    i = i + 1
                    commands(i) = StringTable.ReadString(70981)
                    i = i + 1
                    commands(i) = StringTable.ReadString(71717)
                    i = i + 1
                    commands(i) = StringTable.ReadString(73151)
                    i = i + 1
                End If

                ' i is one past the last filled entry here (161, or 235 with the custom block), so
                ' Maximum equals the statement count. The progress value is set only for
                ' statements that run, and it never exceeds Maximum.
                waitForm.ProgressBar1.Maximum = i
                ' The range 0 To i reaches the slot after the last filled one. That slot is
                ' Nothing after the ReDim, so the two checks skip it, along with any table string
                ' that is blank.
                For commandIndex As Integer = 0 To i
                    If commands(commandIndex) IsNot Nothing Then
                        If commands(commandIndex).Trim <> "" Then
                            cCmd.CommandText = commands(commandIndex)
                            ' Recorded before ExecuteNonQuery so that, if the call throws, the
                            ' catch reports the statement that failed.
                            LastCommand = commands(commandIndex)
                            cCmd.CommandTimeout = 60
                            Dim RecordsAffected As Integer = cCmd.ExecuteNonQuery
                            waitForm.ProgressBar1.Value = commandIndex

                        End If
                    End If
                Next
            Next

            ' Cleared between phases, so a later phase that sets no statement does not report one
            ' that already succeeded.
            LastCommand = ""

            i = 0
            ' The server batch reuses whichever array the site loop left. Only entries 0 to 10 are
            ' written and the loop stops at 10, so leftover entries beyond that are never run.
            commands(i) = StringTable.ReadString(19014) & DictionaryAddIn.ServerName2
            i = i + 1
            ' ServerName2 is placed between each pair of consecutive table strings. Entries 3 and
            ' 5 share the leading strings 76349 and 76410 and differ only from the third piece on.
            commands(i) = StringTable.ReadString(74489) & DictionaryAddIn.ServerName2 & StringTable.ReadString(74548) & DictionaryAddIn.ServerName2 & StringTable.ReadString(74635) & DictionaryAddIn.ServerName2 & StringTable.ReadString(74758) & DictionaryAddIn.ServerName2 & StringTable.ReadString(75290) & DictionaryAddIn.ServerName2 & StringTable.ReadString(75596)
            i = i + 1
            commands(i) = StringTable.ReadString(75788) & DictionaryAddIn.ServerName2 & StringTable.ReadString(75849) & DictionaryAddIn.ServerName2 & StringTable.ReadString(76019) & DictionaryAddIn.ServerName2 & StringTable.ReadString(76064) & DictionaryAddIn.ServerName2 & StringTable.ReadString(76304)
            i = i + 1
            commands(i) = StringTable.ReadString(76349) & DictionaryAddIn.ServerName2 & StringTable.ReadString(76410) & DictionaryAddIn.ServerName2 & StringTable.ReadString(76501) & DictionaryAddIn.ServerName2 & StringTable.ReadString(76641)
            i = i + 1
            commands(i) = StringTable.ReadString(76349) & DictionaryAddIn.ServerName2 & StringTable.ReadString(77779) & DictionaryAddIn.ServerName2 & StringTable.ReadString(78005)
            i = i + 1
            commands(i) = StringTable.ReadString(76349) & DictionaryAddIn.ServerName2 & StringTable.ReadString(76410) & DictionaryAddIn.ServerName2 & StringTable.ReadString(78223) & DictionaryAddIn.ServerName2 & StringTable.ReadString(78359)
            i = i + 1
            commands(i) = StringTable.ReadString(78921) & DictionaryAddIn.ServerName2 & StringTable.ReadString(79197)
            i = i + 1
            commands(i) = StringTable.ReadString(75788) & DictionaryAddIn.ServerName2 & StringTable.ReadString(79407)
            i = i + 1
            commands(i) = StringTable.ReadString(75788) & DictionaryAddIn.ServerName2 & StringTable.ReadString(79665)
            i = i + 1
            commands(i) = StringTable.ReadString(75788) & DictionaryAddIn.ServerName2 & StringTable.ReadString(79911)
            i = i + 1
            ' Entry 10 joins prefix 19014 to the database name captured at the start, and it runs
            ' before the image inserts and the final statement.
            commands(i) = StringTable.ReadString(19014) & r_DatabaseName
            ' Refresh repaints the wait form once; no progress values are set in this phase.
            waitForm.Refresh()
            For commandIndex As Integer = 0 To i
                If commands(commandIndex) IsNot Nothing Then
                    If commands(commandIndex).Trim <> "" Then
                        cCmd.CommandText = commands(commandIndex)
                        LastCommand = commands(commandIndex)
                        cCmd.CommandTimeout = 60
                        Dim RecordsAffected As Integer = cCmd.ExecuteNonQuery
                    End If
                End If
            Next
            LastCommand = ""

            ' The PictureBox only holds each Image while it is saved to the stream and is never
            ' shown. One MemoryStream is reused for every image.
            Dim r_PictureBox1 As New PictureBox
            Dim r_SQL_COMMAND As New SqlClient.SqlCommand

            Dim r_imgAsStream As New MemoryStream

            ' Runs only when some site matched string 39371 with addCustomFields set. Statement
            ' 80165 runs first with no parameters, then nine statements each take one image as a
            ' byte parameter named by string 80956, and statement 87103 runs last.
            If customFieldsAdded = True Then
                Dim imageBytes As Byte()
                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(80165)
                r_SQL_COMMAND.ExecuteNonQuery()

                ' The same command object is reused for the first image statement because 80165
                ' added no parameters. Each later statement gets a new command after
                ' Parameters.Clear.
                r_SQL_COMMAND.CommandText = StringTable.ReadString(80180)
                r_PictureBox1.Image = ImageResources.PROCESSOR
                ' Every resource image is encoded as JPEG here, whatever format it is held in, so
                ' the stored bytes are always JPEG.
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                ' The declared size is the byte count of this image, so the parameter carries
                ' exactly the JPEG just written.
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                r_SQL_COMMAND.ExecuteNonQuery()

                ' Parameters are cleared before the command is dropped; the next statement gets a
                ' new SqlCommand on the same shared connection.
                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(80969)
                r_PictureBox1.Image = ImageResources.SDRAM
                ' SetLength(0) also moves the position back to 0. Without it, the next Save would
                ' append after the previous image and ToArray would return both images joined
                ' together.
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(81741)
                r_PictureBox1.Image = ImageResources.SIMM
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(82515)
                r_PictureBox1.Image = ImageResources.GREENPHONE
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                Dim phoneRows As Integer = r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(83275)
                r_PictureBox1.Image = ImageResources.SDRAM
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(84051)
                r_PictureBox1.Image = ImageResources.PROCESSOR
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                Dim processorRows As Integer = r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(84809)
                r_PictureBox1.Image = ImageResources.DVDCDROM
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                Dim driveRows As Integer = r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(85563)
                r_PictureBox1.Image = ImageResources.SDRAM
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(86339)
                r_PictureBox1.Image = ImageResources.PROCESSOR
                r_imgAsStream.SetLength(0)
                r_PictureBox1.Image.Save(r_imgAsStream, ImageFormat.Jpeg)
                imageBytes = r_imgAsStream.ToArray()
                r_SQL_COMMAND.Parameters.Add(StringTable.ReadString(80956), SqlDbType.Image, imageBytes.Length).Value = imageBytes
                Dim lastImageRows As Integer = r_SQL_COMMAND.ExecuteNonQuery()

                r_SQL_COMMAND.Parameters.Clear()
                r_SQL_COMMAND = Nothing

                r_SQL_COMMAND = New SqlClient.SqlCommand

                r_SQL_COMMAND.Connection = DictionaryAddIn.Connection
                r_SQL_COMMAND.CommandText = StringTable.ReadString(87103)
                ' The stream is disposed before the last statement in this block; no image is
                ' saved after this point.
                r_imgAsStream.Dispose()
                Dim finalRows As Integer = r_SQL_COMMAND.ExecuteNonQuery()
            End If
            ' When the image block is skipped, r_SQL_COMMAND is still the command created before
            ' it, with no connection and no parameters. Either way, a fresh command on
            ' DictionaryAddIn.Connection runs the last statement.
            r_SQL_COMMAND.Parameters.Clear()
            r_SQL_COMMAND = Nothing

            r_SQL_COMMAND = New SqlClient.SqlCommand

            r_SQL_COMMAND.Connection = DictionaryAddIn.Connection

            ' DatabaseName is read again here rather than taken from r_DatabaseName.
            r_SQL_COMMAND.CommandText = StringTable.ReadString(19014) & DictionaryAddIn.DatabaseName.ToString.Trim
            ' This statement also runs when no site or image work was done. result becomes True
            ' only after it succeeds.
            r_SQL_COMMAND.ExecuteNonQuery()
            result = True

        Catch ex As Exception
            ' The message joins the exception text, i, LastCommand and currentSite with table
            ' separators. i holds the number of entries built for the running batch, not the index
            ' of the failing statement. It holds the match count if the failure comes during the
            ' site read, and 10 during the server and image phases. Str puts a leading space
            ' before a non-negative number. currentSite holds the last site the loop reached, or
            ' the empty placeholder.
            ErrorMessage = ex.Message & StringTable.ReadString(87871) & Str(i) & StringTable.ReadString(87886) & LastCommand & StringTable.ReadString(87889) & currentSite

            ' All three shared connections are closed on any failure, not only the one the
            ' statements used.
            DictionaryAddIn.Connection.Close()
            DictionaryAddIn.ReportConnection.Close()
            DictionaryAddIn.AuxConnection.Close()

            result = False
        Finally

            ' Runs on every exit, including the early return for a blank siteList. Connected is
            ' set True each time, even after the catch has closed the connections.
            waitForm.Close()
            waitForm = Nothing
            DictionaryAddIn.Connected = True

        End Try
        ' result is False unless the final statement of the Try completed.
        Return result

    End Function

    ''' <summary>
    ''' Returns True only when authVersion equals one of eight table strings and both file checks
    ''' for that case pass. Any other value matches no case.
    ''' </summary>
    Function HasRequiredFiles(ByVal authVersion As String) As Boolean

        Dim fileFound As Boolean = False
        ' CodeBase is a URI string rather than a plain path, and the directory taken from it is
        ' then edited by the replacements below.
        Dim r_sPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase).Trim()
        ' An empty directory falls back to string 87910.
        If String.IsNullOrEmpty(r_sPath) Then r_sPath = StringTable.ReadString(87910)
        ' The copy is taken before the case-insensitive replacement. r_sPath02 ends up with only
        ' string 87939 removed, while r_sPath has both 87939 and 87952 removed, giving two
        ' candidate directories for the first file of each case.
        Dim r_sPath02 As String = r_sPath
        r_sPath = r_sPath.Replace(StringTable.ReadString(87939), "")
        r_sPath = LookupHandlers.ReplaceAllIgnoreCase(r_sPath, StringTable.ReadString(87952), "", StringComparison.CurrentCultureIgnoreCase)
        r_sPath02 = r_sPath02.Replace(StringTable.ReadString(87939), "")

        ' Each case appends table strings directly to a directory, with no separator added. The
        ' first file may exist under either r_sPath or r_sPath02; the second is checked under
        ' r_sPath only and forces False if it is missing.
        Select Case authVersion
            Case StringTable.ReadString(87967)
                ' For example, if file 88217 exists only under r_sPath02 and file 88274 exists
                ' under r_sPath, the result is True. If 88274 is missing, the result is False
                ' whatever the first check found.
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88217)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath02 & StringTable.ReadString(88217)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88274)) = False Then fileFound = False

            Case StringTable.ReadString(87990)
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88291)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath02 & StringTable.ReadString(88291)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88360)) = False Then fileFound = False

            Case StringTable.ReadString(88025)
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88381)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath02 & StringTable.ReadString(88381)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88444)) = False Then fileFound = False

            Case StringTable.ReadString(88054)
                ' This case differs from the others: it accepts either of two different files,
                ' 88459 or 88530, and looks for both under r_sPath only, never under r_sPath02.
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88459)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88530)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88587)) = False Then fileFound = False

            Case StringTable.ReadString(88077)
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88606)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath02 & StringTable.ReadString(88606)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88681)) = False Then fileFound = False

            Case StringTable.ReadString(88118)
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88696)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath02 & StringTable.ReadString(88696)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88755)) = False Then fileFound = False

            Case StringTable.ReadString(88143)
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88780)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath02 & StringTable.ReadString(88780)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88841)) = False Then fileFound = False

            Case StringTable.ReadString(88170)
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88866)) = False And _
                   My.Computer.FileSystem.FileExists(r_sPath02 & StringTable.ReadString(88866)) = False Then fileFound = False Else fileFound = True
                If My.Computer.FileSystem.FileExists(r_sPath & StringTable.ReadString(88947)) = False Then fileFound = False

        End Select

        ' Stays False when no case matches, because no branch runs.
        Return fileFound

    End Function
End Class
End Namespace
