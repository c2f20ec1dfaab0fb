''' <summary>
''' Checks four things: the details of DataWorkspace hand back one property set through both the
''' typed and the base-class property; Application.Current returns the running application only when
''' it is typed to DataWorkspace; the permission list holds SecurityAdministration; and the loader
''' found by its MEF ModuleName returns one model fragment rooted at ModelFragment.
''' </summary>
Public Class JobTests
    <Fact>
    Public Sub DataWorkspaceDetailsGiveTheTypedPropertySet()
        Dim details = New DataWorkspace().Details
        Dim typed As DataWorkspace.DetailsClass.PropertySet = details.Properties
        ' The cast reaches the base class's Properties, and Assert.Same requires the typed
        ' property to return that same instance.
        Dim untyped = DirectCast(details, DataWorkspaceDetails(Of DataWorkspace, DataWorkspace.DetailsClass, DataWorkspace.DetailsClass.PropertySet)).Properties
        Assert.NotNull(typed)
        Assert.Same(untyped, typed)
    End Sub

    <Fact>
    Public Sub CurrentApplicationIsTheRunningOneTypedToThisWorkspace()
        Dim before = ApplicationProvider.Current
        Try
            ApplicationProvider.Current = Nothing
            Assert.Null(Application.Current)
            Dim running = New HostApplication(Of DataWorkspace)()
            ApplicationProvider.Current = running
            Assert.Same(running, Application.Current)
            ' An application typed to Object is expected to read back as Nothing.
            ApplicationProvider.Current = New HostApplication(Of Object)()
            Assert.Null(Application.Current)
        Finally
            ' Restores the shared value so that other tests reading ApplicationProvider.Current
            ' see what they saw before.
            ApplicationProvider.Current = before
        End Try
    End Sub

    <Fact>
    Public Sub AllPermissionsHoldSecurityAdministration()
        Assert.Contains(Permissions.SecurityAdministration, Permissions.AllPermissions)
    End Sub

    <Fact>
    Public Sub LoaderFoundUnderItsModuleNameReturnsTheModelFragment()
        Using container As New CompositionContainer(New AssemblyCatalog(GetType(DataWorkspace).Assembly))
            Dim loader = container.GetExports(Of IModuleDefinitionLoader, IDictionary(Of String, Object))().
                Single(Function(export) CStr(export.Metadata("ModuleName")) = "LightSwitchCommonModule").Value
            Assert.Null(loader.GetModelResourceManager())
            Using fragment = Assert.Single(loader.LoadModelFragments())
                Assert.Equal("ModelFragment", XDocument.Load(fragment).Root.Name.LocalName)
            End Using
        End Using
    End Sub
End Class
