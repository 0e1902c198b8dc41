' Part of the stand-in for W7MPCL, the maker's own library, which is not to be had.
Imports Microsoft.Win32

Namespace W7MPCL
    ''' <summary>
    ''' Splits a registry path such as "HKEY_CURRENT_USER\Software\x", "[hkcu\software\x\]" or "HKLM"
    ''' into its hive and the subkey below it (no leading or trailing "\").
    ''' </summary>
    Friend Module RegistryPath
        Private ReadOnly Hives As New Dictionary(Of String, RegistryKey)(StringComparer.OrdinalIgnoreCase) From {
            {"HKEY_CLASSES_ROOT", Registry.ClassesRoot}, {"HKCR", Registry.ClassesRoot},
            {"HKEY_CURRENT_USER", Registry.CurrentUser}, {"HKCU", Registry.CurrentUser},
            {"HKEY_LOCAL_MACHINE", Registry.LocalMachine}, {"HKLM", Registry.LocalMachine},
            {"HKEY_USERS", Registry.Users}, {"HKU", Registry.Users},
            {"HKEY_CURRENT_CONFIG", Registry.CurrentConfig}, {"HKCC", Registry.CurrentConfig}}

        ''' <summary>
        ''' The five hives, in the order the registry editor lists them.
        ''' </summary>
        Friend ReadOnly AllHives As RegistryKey() = {Registry.ClassesRoot, Registry.CurrentUser, Registry.LocalMachine, Registry.Users, Registry.CurrentConfig}

        ''' <summary>
        ''' The hive that the path names, or Nothing when it names none.
        ''' </summary>
        Friend Function Split(path As String, ByRef subKey As String) As RegistryKey
            Dim trimmed As String = path.Trim.TrimStart("["c).TrimEnd("]"c).Trim("\"c)
            Dim separator As Integer = trimmed.IndexOf("\"c)
            Dim hiveName As String = If(separator < 0, trimmed, trimmed.Substring(0, separator))
            subKey = If(separator < 0, "", trimmed.Substring(separator + 1))
            Dim hive As RegistryKey = Nothing
            Hives.TryGetValue(hiveName, hive)
            Return hive
        End Function
    End Module
End Namespace
