' Wraps an AddInSettings object as a License: LicenseKey reads its Key on every access, and
' Dispose calls its Release.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Namespace App
    <ComVisible(False)> _
    Friend Class ProxyLicense
        Inherits License

        Private m_Settings As AddInSettings

        Public Sub New(ByVal settings As AddInSettings)
            Me.m_Settings = settings
        End Sub


        Public Overrides ReadOnly Property LicenseKey() As String
            Get
                Return m_Settings.Key
            End Get
        End Property

        Public Overrides Sub Dispose()
            m_Settings.Release()
        End Sub

        ''' <summary>
        ''' Returns the same settings object the constructor received, even after Dispose has
        ''' released it.
        ''' </summary>
        Public ReadOnly Property Source() As AddInSettings
            Get
                Return m_Settings
            End Get
        End Property
    End Class
End Namespace
