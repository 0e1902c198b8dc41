' Part of the stand-in for W7MPCL, the maker's own library, which is not to be had.
Imports DevComponents.DotNetBar

Namespace W7MPCL
    Public Class BackupRestoreRegistryKey
        Public Enum EnumBackupType
            BackupAll
        End Enum

        Public Shared Function ExportRegKey(fileName As String, keyPath As String, wait As Boolean) As Boolean
            Throw New NotImplementedException
        End Function

        Public Shared Function ImportRegKey(fileName As String) As Boolean
            Throw New NotImplementedException
        End Function

        Public Shared Function BackupRegistryKeys(backupType As EnumBackupType, keys As ArrayList, fileName As String, bar As Bar, progress As ProgressBarItem) As Boolean
            Throw New NotImplementedException
        End Function
    End Class
End Namespace
