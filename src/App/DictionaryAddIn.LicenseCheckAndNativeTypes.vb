Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge


Namespace App
Partial Friend Class DictionaryAddIn
    Implements IDexterityAddIn


    Friend Delegate Function EnumWindowsProc(ByVal hwnd As IntPtr, ByVal lParam As Integer) As Boolean

    ''' <summary>
    ''' Returns False unless the newest licence row for this server, client and module decodes to a
    ''' valid licence. Debug mode, the SQL sa user and the admin bypass flag all grant access
    ''' without a query.
    ''' </summary>
    Public Shared Function IsLicensed(Optional ByVal licenseModule As String = "") As Boolean
        Dim cmd As SqlCommand = New SqlCommand()
        Dim source As BindingSource = New BindingSource()
        Dim sql As String
        Dim licenseText As String

        IsLicensed = False

        ' A blank or whitespace-only module name is rejected before any bypass, so it is never
        ' licensed.
        If licenseModule.Trim = "" Then Exit Function

        If IsDebugMode = True Or Dynamics.Globals.SqlSaUser.Value = True Or IsAdminBypass = True Then

            IsLicensed = True
            Exit Function

        End If

        sql = "SELECT [License Text] FROM AENT_Code_Create_UL_elusrivg "
        sql = sql & "WHERE DBID = @DBID AND Code = @Code AND Lic_Module = @LicModule "
        ' Only the first row is read, so the row with the highest ID decides the result.
        sql = sql & " ORDER BY ID DESC  "

        Try

            cmd.Connection = Connection
            cmd.CommandText = sql
            cmd.CommandType = CommandType.Text
            ' Unset server or client names are sent as empty strings, which then match no row with
            ' a real value.
            cmd.Parameters.AddWithValue("@DBID", If(ServerName2, ""))
            cmd.Parameters.AddWithValue("@Code", If(ClientName, ""))
            cmd.Parameters.AddWithValue("@LicModule", licenseModule)
            Dim reader As SqlDataReader
            reader = cmd.ExecuteReader()
            If reader.Read() Then


                ' A stored plain "TRUE" skips the check entirely, leaving the result False.
                If reader.Item("License Text") <> "TRUE" Then

                    licenseText = reader.Item("License Text")
                    licenseText = LookupHandlers.DecryptLicense(licenseText)

                    If licenseText IsNot Nothing Then

                        ' The decoded text needs at least four "|" fields. Fewer raise an index
                        ' error, which the handler below reports, and the result stays False.
                        Dim words As String() = licenseText.Split(New Char() {CChar("|")})

                        ' Field 2 must read TRUE, field 1 must match the client name ignoring
                        ' case, and field 3 must equal the last seven characters of the prefix
                        ' joined to the trimmed Name.
                        If words(2).ToUpper.Trim = "TRUE" And words(1).ToUpper.Trim = ClientName.ToUpper.Trim And Right("LICENSE_PREFIX" + reader.Item("Name").ToString.Trim, 7) = words(3).Trim Then

                            IsLicensed = True

                        End If

                    End If

                End If

            End If

        Catch ex As Exception

            ' Any failure is reported to the user, and the licence is treated as not granted.
            ShowMessage("ERROR :" & ex.Message, "IsLicensed", 0, 0, "", Color.Empty, "IRequired")

        End Try

    End Function
    Public Shared ReadOnly Property IdleTimeText As String
        Get
            Try
                Dim co As New InputActivity()
                co.Size = Marshal.SizeOf(co)
                If (GetLastInputInfo(co)) Then
                    ' Ticks are milliseconds, so 90500 gives 90.5 seconds, shown as
                    ' "00:01:30.500". Hours is only the hour part, so whole days are not shown.
                    Dim diff As TimeSpan = TimeSpan.FromSeconds((Environment.TickCount - co.LastInputTick) / 1000)
                    Return String.Format("{0:00}:{1:00}:{2:00}.{3}", diff.Hours, diff.Minutes, diff.Seconds, diff.Milliseconds)
                Else
                    Return "00:00:00.000"
                End If
            Catch ex As Exception
                Return "00:00:00.000"
            End Try
        End Get
    End Property

    Public Shared ReadOnly Property ClockOffsetSeconds As Integer
        Get
            Try
                Dim co As New InputActivity()
                co.Size = Marshal.SizeOf(co)
                If (GetLastInputInfo(co)) Then
                    Dim diff As TimeSpan = TimeSpan.FromSeconds((Environment.TickCount - co.LastInputTick) / 1000)
                    ' The conversion rounds to the nearest whole second, with halves going to
                    ' even: 90.5 becomes 90.
                    Return CType(diff.TotalSeconds, Integer)
                Else
                    Return 0
                End If
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Values run 1 to 15. No member is zero, so a default-initialised value matches no level.
    ''' </summary>
    Public Enum ActivityLevel
        Level1 = 1
        Level2
        Level3
        Level4
        Level5
        Level6
        Level7
        Level8
        Level9
        Level10
        Level11
        Level12
        Level13
        Level14
        Level15
    End Enum

    ''' <summary>
    ''' The field order and sizes must stay as they are, because the structure is passed to native
    ''' code. Size is set from this layout before each call.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure InputActivity
        Public Size As Integer
        Public LastInputTick As Integer
    End Structure

    Friend Class LookupRecord
        Public Code As String = ""
        Public Name As String = ""
        Public Description As String = ""
    End Class

    <StructLayout(LayoutKind.Sequential)> _
    Friend Structure WindowBounds
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
        Public Sub New(ByVal leftValue As Integer, ByVal topValue As Integer, ByVal rightValue As Integer, ByVal bottomValue As Integer)
            Me.Left = leftValue
            Me.Top = topValue
            Me.Right = rightValue
            Me.Bottom = bottomValue
        End Sub

        Public Overrides Function ToString() As String
            Return New String((("Left: " & Me.Left.ToString() & " , Top: " & Me.Right.ToString() & " , Right: " & Me.Top.ToString() & " , Bottom: " & Me.Bottom.ToString() & " , Width: " & Me.GetWidth().ToString() & " , Height: " & Me.GetHeight().ToString())))
        End Function

        Public Function GetWidth() As Integer
            Return Me.Right - Me.Left
        End Function

        Public Function GetHeight() As Integer
            Return Me.Bottom - Me.Top
        End Function
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure FileEntry
        Public Handle As IntPtr
        Public Flags As Integer
        Public Attributes As Integer
        ''' <summary>
        ''' These are fixed-size inline buffers, so longer strings are cut to fit.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)>
        Public FullPath As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)>
        Public ShortName As String
    End Structure
End Class
End Namespace
