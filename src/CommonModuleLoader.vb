' Exposes the model fragments embedded in this assembly to LightSwitch's model loading, which
' finds the class through a MEF export of IModuleDefinitionLoader registered under the module name
' "LightSwitchCommonModule". The loader supplies no resource manager. LoadModelFragments opens one
' stream for each manifest resource whose name ends in ".lsml".
Option Strict On
Option Explicit On

Imports Microsoft.LightSwitch.Model
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports System.Resources

<Global.System.ComponentModel.Composition.Export(GetType(IModuleDefinitionLoader))> _
<Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.0.0.0")> _
<Global.Microsoft.LightSwitch.Model.ModuleDefinitionLoaderAttribute("LightSwitchCommonModule")>  _
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Public Class CommonModuleLoader
    Implements IModuleDefinitionLoader

    Function GetModelResourceManager() As System.Resources.ResourceManager Implements Microsoft.LightSwitch.Model.IModuleDefinitionLoader.GetModelResourceManager
        ' Returning Nothing means no localized model resources are supplied for this module.
        Return Nothing
    End Function

    ''' <summary>
    ''' The list is built eagerly, so every matching stream is open when this returns; nothing here
    ''' closes them, so the consumer must dispose each one.
    ''' </summary>
    Function LoadModelFragments() As System.Collections.Generic.IEnumerable(Of System.IO.Stream) Implements Microsoft.LightSwitch.Model.IModuleDefinitionLoader.LoadModelFragments
        Dim assembly As Assembly = Assembly.GetExecutingAssembly()
        Dim modelFragments As List(Of Stream) = New List(Of Stream)()
        Dim resourceNames As String() = assembly.GetManifestResourceNames()

        For Each resourceName As String In resourceNames
            ' The suffix match ignores case, so "Common.LSML" is included. If no resource matches,
            ' an empty list is returned rather than Nothing.
            If resourceName.EndsWith(".lsml", StringComparison.OrdinalIgnoreCase) Then
                modelFragments.Add(assembly.GetManifestResourceStream(resourceName))
            End If
        Next

        Return modelFragments
    End Function
End Class
