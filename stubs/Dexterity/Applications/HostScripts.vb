' Stand-in for the ERP host's .NET API: the few host procedures, functions, commands and globals that do visible work
' here (the rest of the generated ones only raise their events and return an empty result, or read the settings file).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.DynamicsDictionary

    Partial Public Class SyVisualStudioHelperForm
        ''' <summary>Shows a warning: the host stand-in keeps it in HostRegistry.Warnings.</summary>
        Partial Public Class DexWarningFunction
            Protected Overrides Function Run(e As ScriptEventArgs) As Object
                HostRegistry.Warnings.Add(If(e.inParam1, "").ToString())
                Trace.WriteLine(e.inParam1, "Host warning")
                Return True
            End Function
        End Class

        ''' <summary>The folder the host runs from.</summary>
        Partial Public Class DexPathGetForAppFunction
            Protected Overrides Function Run(e As ScriptEventArgs) As Object
                Return AppDomain.CurrentDomain.BaseDirectory
            End Function
        End Class
    End Class

    Partial Public Class CommandSystemForm
        ''' <summary>Closes every open host form.</summary>
        Partial Public Class CloseAllWindowsCommand
            Protected Overrides Sub Execute()
                For Each f As DictionaryForm In HostRegistry.Forms.ToArray()
                    If f.IsOpen Then f.Close()
                Next
            End Sub
        End Class
    End Class

    Partial Public Class SopInquiryForm
        Partial Public Class OpenProcedure
            Protected Overrides Function Run(e As ScriptEventArgs) As Object
                Dynamics.Forms.SopInquiry.Open()
                Return Nothing
            End Function
        End Class
    End Class

    Partial Public Class SopDocumentLookupForm
        Partial Public Class OpenProcedure
            Protected Overrides Function Run(e As ScriptEventArgs) As Object
                Dynamics.Forms.SopDocumentLookup.Open()
                Return Nothing
            End Function
        End Class
    End Class
End Namespace

Namespace Microsoft.Dexterity.Applications.SmartListDictionary
    Partial Public Class AsiExplorerForm
        Partial Public Class OpenWithShortcutProcedure
            Protected Overrides Function Run(e As ScriptEventArgs) As Object
                SmartList.Forms.AsiExplorer.Open()
                Return Nothing
            End Function
        End Class
    End Class
End Namespace

Namespace Microsoft.Dexterity.Applications
    Partial Public NotInheritable Class Dynamics
        Partial Public NotInheritable Class Globals
            ''' <summary>Without a SqlSaUser setting, the user is the SQL administrator when the host logs in as "sa".</summary>
            Shared Sub New()
                If HostSettings.Value("SqlSaUser") = "" Then
                    SqlSaUser.Value = String.Equals(HostSettings.Value("UserId"), "sa", StringComparison.OrdinalIgnoreCase) OrElse
                                      String.Equals(HostSettings.Value("SqlUser"), "sa", StringComparison.OrdinalIgnoreCase)
                End If
            End Sub
        End Class
    End Class
End Namespace
