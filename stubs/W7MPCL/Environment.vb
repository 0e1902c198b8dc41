' Part of the stand-in for W7MPCL, the maker's own library, which is not to be had: the start-up
' checks and the form and screen settings that the program calls.
Imports DevComponents.DotNetBar

Namespace W7MPCL
    Public Class DetectWindowsVersion
        ''' <summary>
        ''' False only on a Windows older than 7 (6.1); any other system passes.
        ''' </summary>
        Public Shared Function WindowsVersionOK() As Boolean
            Dim os As OperatingSystem = Environment.OSVersion
            Return os.Platform <> PlatformID.Win32NT OrElse os.Version >= New Version(6, 1)
        End Function
    End Class

    Public Class InstanceRunning
        ''' <summary>
        ''' True when another process of this program runs.
        ''' </summary>
        Public Shared Function InstanceRunning() As Boolean
            Return Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1
        End Function
    End Class

    Public Class DotNetBarColorSchemeType
        ''' <summary>
        ''' The stand-in controls draw in the system colours, so the scheme has nothing to change.
        ''' </summary>
        Public Shared Sub SetDotNetBarColorSchemeStyle(manager As StyleManager)
        End Sub
    End Class

    Public Class FormSetting
        ''' <summary>
        ''' Mono draws the MDI client without the sunken edge, so it is already flat.
        ''' </summary>
        Public Shared Sub SetMDIClientFlat(form As Form)
        End Sub

        ''' <summary>
        ''' Shows the child inside the MDI parent, filling it.
        ''' </summary>
        Public Shared Sub ShowMDIForm(child As Form, parent As Form)
            child.MdiParent = parent
            child.WindowState = FormWindowState.Maximized
            child.Show()
        End Sub

        ''' <summary>
        ''' Scales the form's height by the screen's DPI, keeps it within the working area and,
        ''' where asked, centres the form on the screen.
        ''' </summary>
        Public Shared Sub SetFormHeightByScreenScale(form As Form, center As Boolean)
            Dim area As Rectangle = Screen.FromControl(form).WorkingArea
            form.Height = Math.Min(CInt(form.Height * DPI.Scale(form)), area.Height)
            If center Then form.Location = New Point(area.Left + (area.Width - form.Width) \ 2, area.Top + (area.Height - form.Height) \ 2)
        End Sub
    End Class

    Public Class DPI
        ''' <summary>
        ''' The screen's DPI over the 96 that the designers were laid out at.
        ''' </summary>
        Friend Shared Function Scale(control As Control) As Single
            Using graphics As Graphics = control.CreateGraphics
                Return graphics.DpiX / 96.0F
            End Using
        End Function

        Public Shared Sub SetItemPanelImageFixedSize(panel As ItemPanel)
            Dim factor As Single = Scale(panel)
            For Each item As ButtonItem In panel.Items.OfType(Of ButtonItem)
                item.ImageFixedSize = New Size(CInt(item.ImageFixedSize.Width * factor), CInt(item.ImageFixedSize.Height * factor))
            Next
        End Sub

        Public Shared Sub SetListViewColumnWidth(list As ListView)
            Dim factor As Single = Scale(list)
            For Each column As ColumnHeader In list.Columns
                column.Width = CInt(column.Width * factor)
            Next
        End Sub
    End Class
End Namespace
