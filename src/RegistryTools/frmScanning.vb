Imports Microsoft.Win32

Namespace RegistryTools
''' <summary>
''' The Registry Finder's search: once shown, it walks the ticked hives with the finder's settings,
''' lists each hit in the finder and in listAddedItems, and closes itself when done or stopped.
''' </summary>
Public Class frmScanning

    Public Shared objFrmMain As frmMain
    Public Shared objFrmRegistryFinder As frmRegistryFinder
    Dim blnStop As Boolean

    Private Sub frmScanning_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Hives As New List(Of RegistryKey)
        With objFrmRegistryFinder
            If .chbCR.Checked Then Hives.Add(Registry.ClassesRoot)
            If .chbCU.Checked Then Hives.Add(Registry.CurrentUser)
            If .chbLM.Checked Then Hives.Add(Registry.LocalMachine)
            If .chbUsers.Checked Then Hives.Add(Registry.Users)
            If .chbConfig.Checked Then Hives.Add(Registry.CurrentConfig)
            .livRegistryFinder.Items.Clear()
        End With
        listAddedItems.Clear()
        ScanningProgressBar.Maximum = Hives.Count
        objFrmMain.ProgressItem.Maximum = Hives.Count
        objFrmMain.ProgressItem.Value = 0
        objFrmMain.ProgressItem.Visible = True
        For Each Hive As RegistryKey In Hives
            SearchKey(Hive, "")
            ScanningProgressBar.Value += 1
            objFrmMain.ProgressItem.Value += 1
        Next
        objFrmMain.ProgressItem.Visible = False
        objFrmMain.StatusLabel.Text = listAddedItems.Count & " found."
        Close()
    End Sub

    ''' <summary>
    ''' Searches the key and, below it, every key that opens; the hive itself is searched for
    ''' values only.
    ''' </summary>
    Private Sub SearchKey(Hive As RegistryKey, SubKeyName As String)
        If blnStop Then Exit Sub
        lblKey.Text = Hive.Name & "\" & SubKeyName
        objFrmMain.StatusLabel.Text = lblKey.Text
        Application.DoEvents()
        Dim Key As RegistryKey
        Try
            Key = If(SubKeyName = "", Hive, Hive.OpenSubKey(SubKeyName))
        Catch ex As Exception
            Exit Sub
        End Try
        If Key Is Nothing Then Exit Sub
        Try
            With objFrmRegistryFinder
                If .chkFindKey.Checked AndAlso SubKeyName <> "" AndAlso Matches(SubKeyName.Substring(SubKeyName.LastIndexOf("\"c) + 1)) Then
                    AddItem(Hive, SubKeyName, "", "")
                End If
                If .chkFindValueName.Checked OrElse .chkFindValue.Checked Then
                    For Each ValueName As String In Key.GetValueNames
                        Dim Value As String = ValueText(Key.GetValue(ValueName, "", RegistryValueOptions.DoNotExpandEnvironmentNames))
                        If (.chkFindValueName.Checked AndAlso Matches(ValueName)) OrElse (.chkFindValue.Checked AndAlso Matches(Value)) Then
                            AddItem(Hive, SubKeyName, ValueName, Value)
                        End If
                    Next
                End If
            End With
            For Each ChildName As String In Key.GetSubKeyNames
                SearchKey(Hive, If(SubKeyName = "", ChildName, SubKeyName & "\" & ChildName))
            Next
        Catch ex As Exception
        Finally
            If Key IsNot Hive Then Key.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Full Match asks for the whole text, otherwise a part of it does; case is ignored.
    ''' </summary>
    Private Function Matches(Text As String) As Boolean
        Dim Keyword As String = objFrmRegistryFinder.txtKeyword.Text
        If objFrmRegistryFinder.chkFullMatch.Checked Then Return String.Equals(Text, Keyword, StringComparison.OrdinalIgnoreCase)
        Return Text.IndexOf(Keyword, StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    Private Function ValueText(Value As Object) As String
        If TypeOf Value Is String() Then Return String.Join(" ", CType(Value, String()))
        If TypeOf Value Is Byte() Then Return BitConverter.ToString(CType(Value, Byte())).Replace("-", " ")
        Return Value.ToString
    End Function

    ''' <summary>
    ''' A hit is listed checked; LastWriteTime stays empty, as .NET does not give it.
    ''' </summary>
    Private Sub AddItem(Hive As RegistryKey, SubKeyName As String, ValueName As String, Value As String)
        Dim Item As New c_AddedItems(Hive.Name, SubKeyName, ValueName, Value, "")
        listAddedItems.Add(Item)
        objFrmRegistryFinder.livRegistryFinder.Items.Add(New ListViewItem({Item.MainKeyName, Item.SubKeyName, Item.ValueName, Item.Value}) With {.Checked = True})
    End Sub

    Private Sub btnXStop_Click(sender As Object, e As EventArgs) Handles btnXStop.Click
        ' The search ends at the next key; what was found stays listed.
        blnStop = True
    End Sub
End Class
End Namespace
