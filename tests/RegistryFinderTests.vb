Imports Microsoft.Win32

Namespace RegistryTools.Tests
Public Class RegistryFinderTests
    Implements IDisposable

    Private ReadOnly Main As frmMain = NewMain()
    Private ReadOnly Finder As New frmRegistryFinder
    Private ReadOnly Test As New TestKey

    Public Sub New()
        Finder.Show()
        Using sub1 As RegistryKey = Test.Key.CreateSubKey("alphakey")
            sub1.SetValue("betaname", "gammadata")
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Finder.Dispose()
        Main.Dispose()
        Test.Dispose()
    End Sub

    <Fact>
    Public Sub SearchFindsKeyNamesValueNamesAndDataInTheTickedHives()
        Dim keyRow As String = "hkey_current_user|software\" & Test.Name & "\alphakey||"
        Dim valueRow As String = "hkey_current_user|software\" & Test.Name & "\alphakey|betaname|gammadata"
        Assert.Equal({keyRow}, Search(Finder, "ALPHAKEY").Select(AddressOf Row))
        Assert.Equal({valueRow}, Search(Finder, "betaname").Select(AddressOf Row))
        Assert.Equal({valueRow}, Search(Finder, "mmadat").Select(AddressOf Row))
        Assert.Equal({keyRow}, Search(Finder, "alphakey", fullMatch:=True).Select(AddressOf Row))
        Assert.Empty(Search(Finder, "alpha", fullMatch:=True))
        Search(Finder, "gammadata")
        Assert.Equal("gammadata", listAddedItems.Single.Value)
        Finder.chkFindValue.Checked = False
        Assert.Empty(Search(Finder, "gammadata"))
        Finder.chkFindValue.Checked = True
        Finder.chbCU.Checked = False
        Assert.Empty(Search(Finder, "gammadata"))
    End Sub
End Class
End Namespace
