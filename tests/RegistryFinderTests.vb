Imports Microsoft.Win32

Namespace RegistryTools.Tests
Public Class RegistryFinderTests
    Implements IDisposable

    ''' <summary>
    ''' NewMain sets the back-references that the finder and its search read, so it is built before
    ''' any search.
    ''' </summary>
    Private ReadOnly Main As frmMain = NewMain()
    Private ReadOnly Finder As New frmRegistryFinder
    Private ReadOnly Test As New TestKey

    ''' <summary>
    ''' Every test starts from one subkey, alphakey, holding betaname = gammadata, so a keyword can
    ''' hit a key name, a value name or value data.
    ''' </summary>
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
        ' Row lower-cases hive|path|name|data, and a key hit leaves the last two cells empty.
        ' "ALPHAKEY" finding it shows the search ignores case.
        Dim keyRow As String = "hkey_current_user|software\" & Test.Name & "\alphakey||"
        Dim valueRow As String = "hkey_current_user|software\" & Test.Name & "\alphakey|betaname|gammadata"
        Assert.Equal({keyRow}, Search(Finder, "ALPHAKEY").Select(AddressOf Row))
        Assert.Equal({valueRow}, Search(Finder, "betaname").Select(AddressOf Row))
        ' A substring of the data matches, but with full match on, "alpha" no longer finds
        ' alphakey.
        Assert.Equal({valueRow}, Search(Finder, "mmadat").Select(AddressOf Row))
        Assert.Equal({keyRow}, Search(Finder, "alphakey", fullMatch:=True).Select(AddressOf Row))
        Assert.Empty(Search(Finder, "alpha", fullMatch:=True))
        Search(Finder, "gammadata")
        Assert.Equal("gammadata", listAddedItems.Single.Value)
        ' Search unticks every hive but HKEY_CURRENT_USER, so unticking that one, or the value
        ' search, leaves nothing to find.
        Finder.chkFindValue.Checked = False
        Assert.Empty(Search(Finder, "gammadata"))
        Finder.chkFindValue.Checked = True
        Finder.chbCU.Checked = False
        Assert.Empty(Search(Finder, "gammadata"))
    End Sub
    <Fact>
    Public Sub DeleteRemovesCheckedKeysAndValuesAfterBackingThemUp()
        Test.Key.SetValue("alphaname", "kept value")
        Test.Key.SetValue("other", "stays")
        Dim folder As String = TempFolder()
        App.RegistryLocation.InstallPath = folder
        ' There are two hits: the alphakey key and the alphaname value.
        Assert.Equal(2, Search(Finder, "alpha").Length)
        ' A 300-character file name makes the backup fail after the two confirmations and the save
        ' dialog. The delete then stops, so the subkey and both rows stay and the status shows the
        ' backup error.
        Using answers As New DialogAnswers("Yes", "Yes", "Save|" & IO.Path.Combine(folder, New String("x"c, 300) & ".reg"))
            Finder.btnXDelete.PerformClick()
            Assert.Equal(3, answers.Messages.Count)
        End Using
        Assert.Equal("Не в состоянии сделать копию ключей реестра!", Main.StatusLabel.Text)
        Assert.Equal({"alphakey"}, Test.Key.GetSubKeyNames)
        Assert.Equal(2, Finder.livRegistryFinder.Items.Count)
        ' With the default file name the backup succeeds, the rows are removed and a final message
        ' is acknowledged.
        Using answers As New DialogAnswers("Yes", "Yes", "Save", "OK")
            Finder.btnXDelete.PerformClick()
            Assert.Equal(4, answers.Messages.Count)
        End Using
        Assert.Empty(Finder.livRegistryFinder.Items)
        ' Mono's registry drops every open handle of a key once one is closed, as the delete does.
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\" & Test.Name)
            Assert.Empty(key.GetSubKeyNames)
            Assert.Equal({"other"}, key.GetValueNames)
        End Using
        ' The only file in the install folder is the backup, holding the deleted subkey with its
        ' value and the deleted alphaname value.
        Dim backup As String = IO.File.ReadAllText(IO.Directory.GetFiles(folder).Single)
        Assert.Contains("[" & Test.FullPath & "\alphakey]" & vbCrLf & """betaname""=""gammadata""", backup)
        Assert.Contains("""alphaname""=""kept value""", backup)
        Assert.Equal("Выбранные записи были удалены.", Main.StatusLabel.Text)
    End Sub

    <Fact>
    Public Sub ToRegistryOpensTheEditorAtTheSelectedRow()
        Search(Finder, "betaname")(0).Selected = True
        Finder.btnXGoToRegistry.PerformClick()
        Assert.Equal("Computer\" & Test.FullPath & "\alphakey", TestKey.LastKey, ignoreCase:=True)
    End Sub

    <Fact>
    Public Sub SelectAllShowsNoneSomeOrAllCheckedAndEnablesTheRowButtons()
        ' Before a keyword or any rows, select-all and Find are off, and whitespace alone enables
        ' Find.
        Assert.False(Finder.chkSelectAll.Enabled)
        Assert.False(Finder.btnXFind.Enabled)
        Finder.txtKeyword.Text = " "
        Assert.True(Finder.btnXFind.Enabled)
        Dim rows As ListViewItem() = Search(Finder, "a")
        Assert.True(rows.Length >= 2)
        ' After a search every row starts checked, and Go to Registry waits for a selected row.
        Assert.Equal(CheckState.Checked, Finder.chkSelectAll.CheckState)
        Assert.True(Finder.btnXDelete.Enabled)
        Assert.False(Finder.btnXGoToRegistry.Enabled)
        ' UserClick toggles the box as a real click would, clearing and then restoring every row's
        ' check. One unchecked row makes it indeterminate while Delete stays enabled.
        UserClick(Finder.chkSelectAll)
        Assert.Equal(CheckState.Unchecked, Finder.chkSelectAll.CheckState)
        Assert.True(rows.All(Function(item) Not item.Checked))
        Assert.False(Finder.btnXDelete.Enabled)
        UserClick(Finder.chkSelectAll)
        Assert.Equal(CheckState.Checked, Finder.chkSelectAll.CheckState)
        Assert.True(rows.All(Function(item) item.Checked))
        rows(0).Checked = False
        Assert.Equal(CheckState.Indeterminate, Finder.chkSelectAll.CheckState)
        Assert.True(Finder.btnXDelete.Enabled)
        rows(1).Selected = True
        Assert.True(Finder.btnXGoToRegistry.Enabled)
    End Sub
    <Fact>
    Public Sub DeleteStopsUnlessConfirmedAndSkipsTheBackupWhenDeclined()
        Search(Finder, "alphakey")
        ' Declining the confirmation keeps the key and the row. Declining only the backup still
        ' deletes and creates nothing under the program's base path.
        Using answers As New DialogAnswers("No")
            Finder.btnXDelete.PerformClick()
        End Using
        Assert.Equal({"alphakey"}, Test.Key.GetSubKeyNames)
        Assert.Equal(1, Finder.livRegistryFinder.Items.Count)
        Using answers As New DialogAnswers("Yes", "No")
            Finder.btnXDelete.PerformClick()
            Assert.Equal(2, answers.Messages.Count)
        End Using
        Assert.Empty(Test.Key.GetSubKeyNames)
        Assert.Null(Registry.CurrentUser.OpenSubKey(App.RegistryLocation.RegistryBasePath))
    End Sub
End Class
End Namespace
