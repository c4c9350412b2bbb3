' Declares the structures, callback delegate and feature enum used for native Windows calls, plus
' a shared property that turns the last-input timestamp into idle seconds. The structures mirror
' Win32 layouts field by field, so their field order must not change. CO_IdleTimeInSeconds fills
' CO_LASTINPUTINFO and passes it to CO_GetLastInputInfo before doing its arithmetic.
Imports System.Runtime.InteropServices

Namespace A
    Partial Public Class CO_advTitaniumGP_TitaniumGP
        Implements Microsoft.Dexterity.Bridge.IDexterityAddIn


        Public Class CO_SqlConnectionInfo
            Public CO_sqlServer As String = ""
            Public CO_sqlUser As String = ""
            Public CO_sqlPass As String = ""
        End Class

        ''' <summary>
        ''' Edges are stored as coordinates and sizes are derived from them, so left 10 and right 50
        ''' give a width of 40, and reversed edges give a negative size.
        ''' </summary>
        Public Structure CO_RECT
            Public CO_left As Integer
            Public CO_top As Integer
            Public CO_right As Integer
            Public CO_bottom As Integer

            Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
                CO_left = left
                CO_top = top
                CO_right = right
                CO_bottom = bottom
            End Sub

            Public Overrides Function ToString() As String
                ' Emits left, right, top, bottom, width and height in that order, which differs
                ' from the constructor's argument order.
                Return New String("" & CO_left.ToString() & "" & CO_right.ToString() & "" & CO_top.ToString() & "" & CO_bottom.ToString() & "" & CO_Width().ToString() & "" & CO_Height().ToString())
            End Function

            Public Function CO_Width() As Integer
                Return CO_right - CO_left
            End Function

            Public Function CO_Height() As Integer
                Return CO_bottom - CO_top
            End Function
        End Structure

        Public Delegate Function CO_EnumWindowsProc(ByVal hwnd As IntPtr, ByVal lParam As Integer) As Boolean

        Public Structure CO_LASTINPUTINFO
            Public CO_cbSize As Int32
            Public CO_dwTime As Integer
        End Structure

        Public Structure CO_SHFILEINFO
            Public CO_hIcon As IntPtr
            Public CO_iIcon As Integer
            Public CO_dwAttributes As Integer
            ''' <summary>
            ''' Fixed inline buffers of 260 and 80 characters keep the marshalled layout at the size
            ''' the native call expects.
            ''' </summary>
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)>
            Public CO_szDisplayName As String
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)>
            Public CO_szTypeName As String
        End Structure

        Public Enum CO_TGPFeature
            CO_Elastic = 1
            CO_CopyPaste = 2
            CO_MenuCSearch = 3
            CO_SaveToExcel = 4
            CO_NextID = 5
            CO_FreeVersion = 6
            CO_AdvAdmin = 7
            CO_TGPRemember = 8
            CO_TGPExecute = 9
            CO_TGPValidate = 10
            CO_TGPPasswordReset = 11
            CO_TGPRemoteControl = 12
        End Enum

        Public Shared ReadOnly Property CO_IdleTimeInSeconds() As Integer
            Get
                Try
                    Dim lInfo As Integer
                    Dim info As New CO_LASTINPUTINFO
                    Dim idleTimeSpan As TimeSpan

                    ' cbSize must hold the structure's byte size before the call, or the native
                    ' function rejects the request.
                    info.CO_cbSize = Marshal.SizeOf(info)

                    If CO_GetLastInputInfo(info) Then
                        ' Both counters are in milliseconds, so TickCount 125000 and dwTime 120500
                        ' give 4500 ms, or 4.5 seconds, which the Integer assignment below rounds
                        ' to 4 under banker's rounding.
                        idleTimeSpan = TimeSpan.FromSeconds((Environment.TickCount - info.CO_dwTime) / 1000)
                        lInfo = idleTimeSpan.TotalSeconds
                    Else
                        lInfo = 0
                    End If

                    Return lInfo

                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property

    End Class
End Namespace
