' Does the hosting framework's part: composes the module loader through MEF, loads the model,
' sets the running application, creates the data workspace and lists the permissions.
Module Program
    Sub Main()
        Using container As New CompositionContainer(New AssemblyCatalog(GetType(DataWorkspace).Assembly))
            Dim loader = container.GetExports(Of IModuleDefinitionLoader, IDictionary(Of String, Object))().
                Single(Function(export) CStr(export.Metadata("ModuleName")) = "LightSwitchCommonModule")
            Console.WriteLine(loader.Metadata("ModuleName"))
            For Each fragment In loader.Value.LoadModelFragments()
                Using reader As New StreamReader(fragment)
                    Console.WriteLine(reader.ReadToEnd())
                End Using
            Next
        End Using

        ApplicationProvider.Current = New HostApplication(Of DataWorkspace)()
        Console.WriteLine(New DataWorkspace().Details.Properties.GetType())

        For Each permission In Permissions.AllPermissions
            Console.WriteLine(permission)
        Next
    End Sub
End Module
