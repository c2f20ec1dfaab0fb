' Stand-in for the hosting framework, which can't be had here: only the types and members that the
' application's files call. The real host composes the module loader through MEF, creates the data
' workspace, sets the running application and owns the permission list.

Namespace Microsoft.LightSwitch.Model
    Public Interface IModuleDefinitionLoader
        Function GetModelResourceManager() As System.Resources.ResourceManager
        Function LoadModelFragments() As IEnumerable(Of System.IO.Stream)
    End Interface

    ''' <summary>MEF metadata: the host finds a loader under its ModuleName.</summary>
    <MetadataAttribute, AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class ModuleDefinitionLoaderAttribute
        Inherits Attribute

        Public Sub New(moduleName As String)
            Me.ModuleName = moduleName
        End Sub

        Public ReadOnly Property ModuleName As String
    End Class
End Namespace

Namespace Microsoft.LightSwitch
    Public Interface IApplication(Of TDataWorkspace)
    End Interface

    ''' <summary>The host's running application, typed to its data workspace.</summary>
    Public Class HostApplication(Of TDataWorkspace)
        Implements IApplication(Of TDataWorkspace)
    End Class
End Namespace

Namespace Microsoft.LightSwitch.Framework.Base
    Public MustInherit Class DataWorkspace(Of TDataWorkspace, TDetails As New)
        Public ReadOnly Property Details As TDetails = New TDetails()
    End Class

    Public NotInheritable Class ApplicationProvider
        ''' <summary>The running application; Nothing until the host sets it.</summary>
        Public Shared Property Current As Object
    End Class
End Namespace

Namespace Microsoft.LightSwitch.Details.Framework.Base
    Public MustInherit Class DataWorkspaceDetails(Of TDataWorkspace, TDetails, TPropertySet As {DataWorkspacePropertySet(Of TDataWorkspace, TDetails), New})
        Public ReadOnly Property Properties As DataWorkspacePropertySet(Of TDataWorkspace, TDetails) = New TPropertySet()
    End Class

    Public MustInherit Class DataWorkspacePropertySet(Of TDataWorkspace, TDetails)
    End Class
End Namespace

Namespace Microsoft.LightSwitch.Security
    Public NotInheritable Class ApplicationPermissions
        Public Shared ReadOnly Property AllPermissions As New ReadOnlyCollection(Of String)({"Microsoft.LightSwitch.Security:SecurityAdministration"})
    End Class
End Namespace
