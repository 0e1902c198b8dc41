Imports System.Reflection
Imports Microsoft.Win32

Namespace RegistryTools.Tests
''' <summary>
''' A key of the test's own under HKEY_CURRENT_USER\Software, removed with its tree; Mono's registry
''' keeps key names in lower case.
''' </summary>
Friend Class TestKey
    Implements IDisposable

    Friend ReadOnly Name As String = "regtoolstest" & Guid.NewGuid.ToString("N").Substring(0, 8)
    Friend ReadOnly Key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & Name)

    Friend ReadOnly Property FullPath As String
        Get
            Return "HKEY_CURRENT_USER\software\" & Name
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Key.Close()
        Registry.CurrentUser.DeleteSubKeyTree("Software\" & Name, False)
        ' The keys that the program itself writes for the test: the kept folder and the editor's LastKey.
        Registry.CurrentUser.DeleteSubKeyTree(App.RegistryLocation.RegistryBasePath, False)
        Registry.CurrentUser.DeleteSubKeyTree(LastKeyPath, False)
    End Sub

    Friend Const LastKeyPath As String = "Software\Microsoft\Windows\CurrentVersion\Applets\Regedit"

    Friend Shared Function LastKey() As String
        Return CStr(Registry.CurrentUser.OpenSubKey(LastKeyPath).GetValue("LastKey"))
    End Function
End Class

''' <summary>
''' Answers the modal dialogs that the program shows, in order, from a timer, as a user would: each
''' answer is the text of the button to press, or "button|file name" to type the file name first.
''' Each dialog's message is kept.
''' </summary>
Friend Class DialogAnswers
    Implements IDisposable

    Private ReadOnly _answers As Queue(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 100}
    Friend ReadOnly Messages As New List(Of String)

    Friend Sub New(ParamArray answers As String())
        _answers = New Queue(Of String)(answers)
        AddHandler _timer.Tick, AddressOf Answer
        _timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso Not TypeOf f Is frmScanning)
        If dialog Is Nothing OrElse _answers.Count = 0 Then Exit Sub
        Dim message As FieldInfo = dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Messages.Add(If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog))))
        Dim answer As String() = _answers.Dequeue.Split("|"c)
        If answer.Length > 1 Then dialog.Controls.OfType(Of ComboBox).First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = answer(1)
        dialog.Controls.OfType(Of Button).First(Function(button) button.Text = answer(0)).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class

Friend Module Forms
    ''' <summary>
    ''' The main window as its Load leaves it behind the registration check: the back-references
    ''' that the finder and its search read are set.
    ''' </summary>
    Friend Function NewMain() As frmMain
        Dim main As New frmMain
        frmScanning.objFrmMain = main
        frmRegistryFinder.objFrmMain = main
        Return main
    End Function

    ''' <summary>
    ''' A shown Registry Finder that searches only HKEY_CURRENT_USER for the keyword, with the given
    ''' search types, and has searched.
    ''' </summary>
    Friend Function Search(finder As frmRegistryFinder, keyword As String, Optional fullMatch As Boolean = False) As ListViewItem()
        finder.chbCR.Checked = False
        finder.chbLM.Checked = False
        finder.chbUsers.Checked = False
        finder.chbConfig.Checked = False
        finder.chkFullMatch.Checked = fullMatch
        finder.txtKeyword.Text = keyword
        finder.btnXFind.PerformClick()
        Return finder.livRegistryFinder.Items.Cast(Of ListViewItem).ToArray
    End Function

    ''' <summary>
    ''' A click as the user's: the control's own OnClick, which toggles a check box, then Click.
    ''' </summary>
    Friend Sub UserClick(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Friend Function Row(item As ListViewItem) As String
        Return String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text)).ToLower
    End Function

    Friend Function TempFolder() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))).FullName
    End Function
End Module
End Namespace
