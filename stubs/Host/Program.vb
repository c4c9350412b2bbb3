' Stand-in for the ERP host's start: it does the host's part for the add-in and no more. It loads the add-in's
' assembly (TitaniumGP.dll: the first argument, else src/bin/Debug/net48/ of the repo), creates every class that
' implements Microsoft.Dexterity.Bridge.IDexterityAddIn, calls its Initialize, and shows one window with the menu
' items the add-ins registered and the host forms they hooked or gave a menu item.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Dexterity.Bridge

Namespace Host

    Public Module Program

        ''' <summary>The add-in objects, kept for the life of the host as the host keeps them.</summary>
        Friend ReadOnly AddIns As New List(Of IDexterityAddIn)

        <STAThread>
        Public Sub Main(ByVal args() As String)
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            Dim addInPath As String
            If args.Length > 0 Then
                addInPath = Path.GetFullPath(args(0))
            Else
                addInPath = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../src/bin/Debug/net48/TitaniumGP.dll"))
            End If
            Dim window As New HostWindow()
            AddHandler Application.ThreadException, Sub(s, e) window.Log("Error: " & e.Exception.ToString())
            window.Log("Add-in: " & addInPath)
            LoadAddIns(addInPath, AddressOf window.Log)
            window.RefreshLists()
            Application.Run(window)
        End Sub

        ''' <summary>Loads the assembly and initializes each add-in class in it; each failure is logged on its own.</summary>
        Friend Sub LoadAddIns(ByVal addInPath As String, ByVal log As Action(Of String))
            If Not File.Exists(addInPath) Then
                log("Not found: " & addInPath & " (build src/App.vbproj first)")
                Return
            End If
            ' An assembly asked for by name only (a resource reader, a serialized type) is looked up beside the add-in too.
            Dim addInFolder As String = Path.GetDirectoryName(addInPath)
            AddHandler AppDomain.CurrentDomain.AssemblyResolve,
                Function(s, e)
                    Dim candidate = Path.Combine(addInFolder, New AssemblyName(e.Name).Name & ".dll")
                    Return If(File.Exists(candidate), Assembly.LoadFrom(candidate), Nothing)
                End Function
            Dim types As Type()
            Try
                types = Assembly.LoadFrom(addInPath).GetTypes()
            Catch ex As ReflectionTypeLoadException
                types = ex.Types
                For Each le In ex.LoaderExceptions.Take(10)
                    log("Load: " & le.Message)
                Next
            Catch ex As Exception
                log("Load failed: " & ex.ToString())
                Return
            End Try
            Dim classes = types.Where(Function(t) t IsNot Nothing AndAlso t.IsClass AndAlso Not t.IsAbstract AndAlso
                                                  GetType(IDexterityAddIn).IsAssignableFrom(t)).OrderBy(Function(t) t.FullName).ToList()
            If classes.Count = 0 Then log("No class implements IDexterityAddIn.")
            For Each t In classes
                Try
                    Dim addIn = CType(Activator.CreateInstance(t, True), IDexterityAddIn)
                    AddIns.Add(addIn)
                    addIn.Initialize()
                    log(t.FullName & ": initialized.")
                Catch ex As Exception
                    Dim inner = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
                    log(t.FullName & ": Initialize failed: " & inner.ToString())
                End Try
            Next
        End Sub

    End Module

End Namespace
