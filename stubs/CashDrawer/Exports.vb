' VB refuses System.Runtime.InteropServices.UnmanagedCallersOnlyAttribute (error BC37316), which
' the native AOT compiler needs to export a method from the shared library. The entry points are
' therefore marked with this look-alike (same name lengths, last letter changed); after compiling,
' the PatchExports step in usbcr.vbproj rewrites its two names in the assembly's string heap to the
' real ones, so the AOT compiler sees UnmanagedCallersOnly(EntryPoint:=...) on them.
Namespace Global.System.Runtime.InteropServicez
    <AttributeUsage(AttributeTargets.Method, Inherited:=False)>
    Friend NotInheritable Class UnmanagedCallersOnlyAttributf
        Inherits Attribute
        Public EntryPoint As String
    End Class
End Namespace
