Option Strict On
Option Explicit On

' My.Settings: the settings class of Settings.settings (beside this file), in the form the settings
' generator writes it. The one setting is where the vendor's web services are reached
' (daltaDex.VendorServiceAddress): on this machine, the services' stand-in.
Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8731/")>
        Public ReadOnly Property VendorServicesUrl() As String
            Get
                Return CType(Me("VendorServicesUrl"), String)
            End Get
        End Property
    End Class

End Namespace
