' Build step of the usbcr.dll stand-in (see ../Exports.vb): renames the look-alike attribute in
' the compiled assembly's string heap to System.Runtime.InteropServices.UnmanagedCallersOnlyAttribute
' (same lengths, so the metadata stays valid). Usage: dotnet PatchExports.dll ASSEMBLY
Module Program
    Function Main(args As String()) As Integer
        Dim bytes As Byte() = IO.File.ReadAllBytes(args(0))
        Dim n As Integer = 0
        For Each pair In {({"System.Runtime.InteropServicez", "System.Runtime.InteropServices"}), ({"UnmanagedCallersOnlyAttributf", "UnmanagedCallersOnlyAttribute"})}
            Dim find As Byte() = Text.Encoding.ASCII.GetBytes(pair(0) & ChrW(0))
            Dim repl As Byte() = Text.Encoding.ASCII.GetBytes(pair(1) & ChrW(0))
            For i As Integer = 0 To bytes.Length - find.Length
                Dim hit As Boolean = True
                For j As Integer = 0 To find.Length - 1
                    If bytes(i + j) <> find(j) Then hit = False : Exit For
                Next
                If hit Then Array.Copy(repl, 0, bytes, i, repl.Length) : n += 1
            Next
        Next
        IO.File.WriteAllBytes(args(0), bytes)
        Console.WriteLine("PatchExports: " & n & " name(s) rewritten in " & args(0))
        Return If(n >= 2, 0, 1)
    End Function
End Module
