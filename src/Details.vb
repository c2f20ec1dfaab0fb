' Declares the strongly typed data workspace, made of three nested classes that close the
' LightSwitch framework's generic base types over one another. DataWorkspace names DetailsClass as
' its details type, and DetailsClass names PropertySet as its property set, so inherited members
' return these concrete types without casts. PropertySet declares no members of its own, so no
' data sources are added in this file. The Application module gives typed access to the running
' application whose workspace is this DataWorkspace.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.LightSwitch
Imports Microsoft.LightSwitch.Framework
Imports Microsoft.LightSwitch.Model
Imports Microsoft.LightSwitch.Details
Imports Microsoft.LightSwitch.Details.Framework

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Public NotInheritable Class DataWorkspace
	Inherits Microsoft.LightSwitch.Framework.Base.DataWorkspace(Of DataWorkspace, DataWorkspace.DetailsClass)

	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.0.0.0"),  _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
	 Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
	Public NotInheritable Class DetailsClass
		Inherits Microsoft.LightSwitch.Details.Framework.Base.DataWorkspaceDetails(Of DataWorkspace, DataWorkspace.DetailsClass, DataWorkspace.DetailsClass.PropertySet)

		Shared Sub New()
		End Sub

		''' <summary>
		''' Shadows hides the base property instead of overriding it, so a caller holding the base
		''' type reaches the base member. Both return the same object, typed here as PropertySet.
		''' </summary>
		Public Shadows ReadOnly Property Properties() As DataWorkspace.DetailsClass.PropertySet
			Get
				Return MyBase.Properties
			End Get
		End Property

		<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.0.0.0"),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
		Public NotInheritable Class PropertySet
			Inherits Microsoft.LightSwitch.Details.Framework.Base.DataWorkspacePropertySet(Of DataWorkspace, DataWorkspace.DetailsClass)

		End Class

		<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.0.0.0"),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
		Friend Class PropertySetProperties

		End Class

	End Class

End Class

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Module Application
    Public ReadOnly Property Current() As Microsoft.LightSwitch.IApplication(Of DataWorkspace)
        Get
            ' TryCast yields Nothing instead of throwing when there is no current application or
            ' it is not an IApplication(Of DataWorkspace), so callers must check for Nothing.
            Return TryCast(Microsoft.LightSwitch.Framework.Base.ApplicationProvider.Current, Microsoft.LightSwitch.IApplication(Of DataWorkspace))
        End Get
    End Property
End Module
