' Part of the stand-in for W10MPCL, the maker's own library, which is not to be had: start-up, form
' settings, language texts and toasts. WMPCL's members of the same names run these same bodies.
Imports System.Globalization
Imports DevComponents.DotNetBar

Namespace W10MPCL
    Public Class FormSetting
        ''' <summary>
        ''' Starts the program on a new T as its main form.
        ''' </summary>
        Public Shared Sub SubMainStart(Of T As {Form, New})()
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            Application.Run(New T)
        End Sub

        ''' <summary>
        ''' Gives every control on the form the form's font size, keeping its own family and style.
        ''' </summary>
        Public Shared Sub SetFormAllControlsFontSize(form As Form)
            SetFontSize(form.Controls, form.Font.Size)
        End Sub

        Private Shared Sub SetFontSize(controls As Control.ControlCollection, size As Single)
            For Each control As Control In controls
                If control.Font.Size <> size Then control.Font = New Font(control.Font.FontFamily, size, control.Font.Style)
                SetFontSize(control.Controls, size)
            Next
        End Sub

        ''' <summary>
        ''' Shows or clears the wait cursor over the control, or over the whole form where none is given.
        ''' </summary>
        Public Shared Sub WaitCursor(waiting As Boolean, form As Form, control As Control)
            Dim target As Control = If(control, form)
            target.UseWaitCursor = waiting
            target.Cursor = If(waiting, Cursors.WaitCursor, Cursors.Default)
        End Sub
    End Class

    Public Class MultiLanguage
        Public Enum LanguageType
            English
            zh_cn
            Traditional_Chinese
        End Enum

        ''' <summary>
        ''' The language of the user interface culture: Simplified Chinese is zh_cn, any other
        ''' Chinese Traditional_Chinese, anything else English.
        ''' </summary>
        Public Shared ReadOnly Property CurrentLanguage As String
            Get
                Dim culture As CultureInfo = CultureInfo.CurrentUICulture
                If culture.TwoLetterISOLanguageName <> "zh" Then Return LanguageType.English.ToString
                If {"zh-CN", "zh-SG", "zh-CHS"}.Contains(culture.Name) OrElse culture.Name.StartsWith("zh-Hans") Then Return LanguageType.zh_cn.ToString
                Return LanguageType.Traditional_Chinese.ToString
            End Get
        End Property

        ''' <summary>
        ''' Would give the control the text numbered id in the current language; the language tables
        ''' are not to be had, so the text stays as it is.
        ''' </summary>
        Public Shared Sub ComponentUpdateLangText(control As Control, id As Integer)
        End Sub

        ''' <summary>
        ''' Would replace the text with the one numbered id in the current language; the language
        ''' tables are not to be had, so the text stays as it is.
        ''' </summary>
        Public Shared Sub StringUpdateLangText(ByRef text As String, id As Integer)
        End Sub
    End Class

    Public Class ShowHelpTip
        ''' <summary>
        ''' Shows the text over the form at the position, and removes it after the given time.
        ''' </summary>
        Public Shared Sub ToastNotification(form As Form, text As String, milliseconds As Integer, position As eToastPosition)
            Dim toast As New Label With {.Text = text, .AutoSize = True, .Padding = New Padding(8), .BorderStyle = BorderStyle.FixedSingle,
                                         .BackColor = SystemColors.Info, .ForeColor = SystemColors.InfoText}
            form.Controls.Add(toast)
            toast.Size = toast.PreferredSize
            toast.Location = New Point((form.ClientSize.Width - toast.Width) * (position Mod 3) \ 2, (form.ClientSize.Height - toast.Height) * (position \ 3) \ 2)
            toast.BringToFront()
            Dim timer As New Timer With {.Interval = milliseconds}
            AddHandler timer.Tick, Sub(sender, e)
                                       timer.Dispose()
                                       toast.Dispose()
                                   End Sub
            timer.Start()
        End Sub
    End Class
End Namespace
