' Stand-in for the installer: writes the KEY and IV that the user gives it to
' HKEY_LOCAL_MACHINE\SOFTWARE\SgkDsbtEn, which Mono keeps under $MONO_REGISTRY_PATH where that is set.
' It makes no key of its own.
Imports Microsoft.Win32

Module SetKeyIV

    Function Main(ByVal args() As String) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: SetKeyIV.exe KEY IV   (hex bytes joined by '-', as 00-11-22-...)")
            Return 2
        End If

        Using Key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\SgkDsbtEn")
            Key.SetValue("KEY", args(0))
            Key.SetValue("IV", args(1))
        End Using
        Return 0
    End Function

End Module
