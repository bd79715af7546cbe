Imports System.IO
Imports System.Windows.Forms
Imports CustomControl
Imports Xunit

''' <summary>
''' Reference mode, the manual from the Help menu, and closing: the screen ends the program through
''' the start's observer, and asks first while an edit is open.
''' </summary>
Public Class ViewAndCloseTest
    Inherits ScreenTest

    ''' <summary>
    ''' Reference mode hides 登録 and the new, copy and delete buttons, and btn_Right becomes 参照. It
    ''' fills the register with the row's details but leaves grp_Touroku disabled.
    ''' </summary>
    <Fact>
    Public Sub ReferenceModeShowsTheDetailsWithoutEditing()
        SeedService(1, "11", "1111", "身体介護１")
        Dim screen = Open(reference:=True)
        Assert.False(screen.btn_Left.Visible)
        Assert.False(screen.tlb_btn_New.Visible OrElse screen.tlb_btn_Fukusya.Visible OrElse screen.tlb_btn_Delete.Visible)
        Assert.Equal("参照", screen.btn_Right.Text)
        Assert.Equal({"11-1111 202404 身体介護１"}, Rows(screen))
        Dim care = SelectTab(screen, "CareService")
        Assert.Empty(Answer(Sub() screen.btn_Right.PerformClick(), DialogResult.OK))
        Assert.Equal("身体介護１", Find(Of CustomTextBox)(care, "ied_ServiceRyakusyo").Text)
        Assert.False(Find(Of GroupBox)(care, "grp_Touroku").Enabled)
    End Sub

    <Fact>
    Public Sub WithoutCommonInfoTheScreenOpensForEditing()
        Dim screen As New UI.SCR.ServiceMasterControl()
        ' Show with Nothing for CommonInfo is taken as edit mode: the screen gets the same title
        ' as a normal open, and 新規作成 is visible.
        screen.Show(Closing, Nothing, Nothing)
        Application.DoEvents()
        Assert.Equal(Open().Text, screen.Text)
        Assert.True(screen.tlb_btn_New.Visible)
    End Sub

    <Fact>
    Public Sub ManualOpensFromTheHelpMenu()
        ' Off Windows the page is handed to xdg-open: one on the PATH here records what it gets.
        Dim bin As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "xdg-" & Guid.NewGuid().ToString("N"))
        Dim opened As String = Path.Combine(bin, "opened")
        Directory.CreateDirectory(bin)
        ' The script writes to a .tmp file and then renames it, so the test never reads a
        ' half-written file.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & ".tmp"" && mv """ & opened & ".tmp"" """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit(10000)
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the directory first on PATH makes this xdg-open be found before any installed
        ' one.
        Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & searchPath)
        Try
            Dim screen = Open()
            screen.ToolStripMenuItem.ShowDropDown()
            Dim enabled As Boolean = screen.mnu_Manual.Enabled
            screen.ToolStripMenuItem.HideDropDown()
            Assert.True(enabled)
            Assert.Empty(Answer(Sub() screen.mnu_Manual.PerformClick(), DialogResult.OK))
            ' The viewer runs in another process, so the file is polled for up to 10 seconds.
            Dim limit As Date = Date.Now.AddSeconds(10)
            While Not File.Exists(opened) AndAlso Date.Now < limit
                Threading.Thread.Sleep(100)
            End While
            ' The page handed over is the HTML directory followed by ServiceMasterControl.html.
            Assert.Equal(Util.Info.ApplicationInfo.GetInstance().GetHtmlDirectory() & "ServiceMasterControl.html", File.ReadAllText(opened).Trim())
        Finally
            ' PATH is restored and the directory removed even when an assertion fails.
            Environment.SetEnvironmentVariable("PATH", searchPath)
            Directory.Delete(bin, True)
        End Try
    End Sub

    ''' <summary>
    ''' Program.Main runs its own message loop, so both timers fire inside it. After 500 ms the
    ''' close button is pressed, and after 10 s the guard ends the loop and marks the run as stuck.
    ''' </summary>
    <Fact>
    Public Sub ClosingTheScreenEndsTheProgram()
        Dim closed As Boolean = False
        Dim stuck As Boolean = False
        Using timer As New Timer With {.Interval = 500}, guard As New Timer With {.Interval = 10000}
            AddHandler timer.Tick,
                Sub()
                    ' Stopping first keeps the tick from running again while the close is under
                    ' way.
                    timer.Stop()
                    Dim screen = Application.OpenForms.OfType(Of UI.SCR.ServiceMasterControl)().Single()
                    Toolbar(screen, 0)
                    ' closed is read right after the close button, so it shows whether the close
                    ' disposed the screen.
                    closed = screen.IsDisposed
                End Sub
            AddHandler guard.Tick,
                Sub()
                    guard.Stop()
                    stuck = True
                    Application.ExitThread()
                End Sub
            timer.Start()
            guard.Start()
            ' Main returns only when the closing screen has told the start's observer.
            Program.Main(New String() {})
        End Using
        Assert.True(closed)
        Assert.False(stuck)
    End Sub

    <Fact>
    Public Sub ClosingWhileEditingAsksFirst()
        Dim screen = Open()
        ' Index 2 opens a new service, so an edit is open when Close is called.
        Answer(Sub() Toolbar(screen, 2), DialogResult.Yes)
        ' No to QKC004 keeps the screen and sends no notice; Yes disposes it and notifies the
        ' observer.
        Assert.StartsWith("[QKC004]", Assert.Single(Answer(Sub() screen.Close(), DialogResult.No)))
        Assert.False(screen.IsDisposed OrElse Closing.Notified)
        Assert.StartsWith("[QKC004]", Assert.Single(Answer(Sub() screen.Close(), DialogResult.Yes)))
        Assert.True(screen.IsDisposed AndAlso Closing.Notified)
    End Sub

End Class
