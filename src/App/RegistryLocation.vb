' Keeps the application's install path as a per-user registry string value, under a key built from
' the assembly's company name and title.
Imports Microsoft.Win32
Imports W7MPCL

Namespace App
Module RegistryLocation
    ''' <summary>
    ''' The title must contain a hyphen, because its first two hyphen-separated parts become trimmed
    ''' key segments.
    ''' </summary>
    Public RegistryBasePath As String = LocalStrings.GetString(3530) & Trim(My.Application.Info.CompanyName) & LocalStrings.GetString(2862) & Trim(My.Application.Info.Title.Split("-")(0)) & LocalStrings.GetString(2862) & Trim(My.Application.Info.Title.Split("-")(1))
    Public Property InstallPath() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, RegistryBasePath, LocalStrings.GetString(4834), Application.StartupPath)
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, RegistryBasePath, LocalStrings.GetString(4834), value)
        End Set
    End Property

End Module
End Namespace
