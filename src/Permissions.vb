''' <summary>
''' Publishes the security administration permission identifier and a read-only list of all
''' application permissions, read from LightSwitch's ApplicationPermissions.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.0.0.0")> _
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Public Module Permissions
    Public Const SecurityAdministration As String = "Microsoft.LightSwitch.Security:SecurityAdministration"

    Public ReadOnly Property AllPermissions As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Get
            Return Global.Microsoft.LightSwitch.Security.ApplicationPermissions.AllPermissions
        End Get
    End Property

End Module
