<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's jobs, each in a new folder that is the current folder, since the program reads
''' INI\端末設定\Menu.ini relative to it. They need a display with a window manager.
''' </summary>
Public Class JobTests
    Implements IDisposable

    Private ReadOnly strOldDir As String = Environment.CurrentDirectory
    Private ReadOnly strDir As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)

    Public Sub New()
        IO.Directory.CreateDirectory(strDir)
        Environment.CurrentDirectory = strDir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = strOldDir
        IO.Directory.Delete(strDir, True)
    End Sub

    ' On Linux the program's relative path is one file name with backslashes in it.
    Private Shared Sub WriteMenuIni(ParamArray strLines() As String)
        IO.File.WriteAllLines("INI\端末設定\Menu.ini", strLines)
    End Sub

    ' Runs the message loop until blnDone holds, for 15 seconds at most.
    Private Shared Sub Pump(ByVal blnDone As Func(Of Boolean))
        Dim objWatch As Stopwatch = Stopwatch.StartNew
        While Not blnDone() AndAlso objWatch.Elapsed.TotalSeconds < 15
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Theory>
    <InlineData("Start Title", "Start Title")>
    <InlineData(" ", Nothing)>
    <InlineData(Nothing, Nothing)>
    Public Sub TitleComesFromMenuIni(ByVal strColumn4 As String, ByVal strTitle As String)
        If strColumn4 IsNot Nothing Then WriteMenuIni("#0,0,0,,comment", "", "abc", "1,0", "1,0,0,x,Entry", "0,0,0,," & strColumn4)
        Using frmStart As New MateStartMain.Form1
            Dim strDesigned As String = frmStart.Text
            frmStart.Show()
            Assert.Equal(If(strTitle, strDesigned), frmStart.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestoringTheWaitingFormOpensOneMenu()
        Dim intMost As Integer
        Dim objSeen As New HashSet(Of Form)
        Using frmStart As New MateStartMain.Form1, tmrMenu As New Timer With {.Interval = 300}
            ' A new menu alone gets one more size change of the start form while it is open; a menu
            ' seen before, or opened over another, is closed.
            AddHandler tmrMenu.Tick,
                Sub()
                    Dim frmMenus As List(Of Menu1024.mfrmMENU) = Application.OpenForms.OfType(Of Menu1024.mfrmMENU).ToList
                    intMost = Math.Max(intMost, frmMenus.Count)
                    If frmMenus.Count = 0 Then
                    ElseIf objSeen.Add(frmMenus.Last) AndAlso frmMenus.Count = 1 Then
                        frmStart.BeginInvoke(New MethodInvoker(Sub() frmStart.Height += 1))
                    Else
                        frmMenus.Last.Close()
                    End If
                End Sub
            Dim datChanged As Date = Now
            AddHandler frmStart.SizeChanged, Sub() datChanged = Now
            tmrMenu.Start()
            frmStart.Show()
            ' It minimizes itself and waits: no size change comes for two seconds.
            Pump(Function() Now > datChanged.AddSeconds(2))
            Assert.Equal(FormWindowState.Minimized, frmStart.WindowState)
            Dim intBefore As Integer = objSeen.Count

            ' Mono raises the restore's size change once the state is read back, as Pump does first.
            frmStart.WindowState = FormWindowState.Normal
            Pump(Function() frmStart.WindowState = FormWindowState.Minimized AndAlso objSeen.Count > intBefore)
            Assert.Equal(intBefore + 1, objSeen.Count)
            Assert.Equal(FormWindowState.Minimized, frmStart.WindowState)
            Assert.Equal(1, intMost)
        End Using
    End Sub

    <Fact>
    Public Sub MenuButtonStartsItsProgramAndCloses()
        Dim strScript As String = IO.Path.Combine(strDir, "start.sh")
        IO.File.WriteAllText(strScript, "#!/bin/sh" & vbLf & "touch started" & vbLf)
        Process.Start("chmod", "+x " & strScript).WaitForExit()
        WriteMenuIni("#0,0,0,,comment", "", "abc", "1,0", "0,0,0,,Menu Title", "1,0,0," & strDir & "/missing,Missing", "2,0,0," & strScript & ",Script")
        Dim strBox As String = Nothing
        Using frmMenu As New Menu1024.mfrmMENU, tmrBox As New Timer With {.Interval = 300}
            ' Closes the message box that a program which cannot start brings up.
            AddHandler tmrBox.Tick,
                Sub()
                    For Each frmBox As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                        strBox = frmBox.Text
                        frmBox.Close()
                    Next
                End Sub
            tmrBox.Start()
            frmMenu.Show()
            Dim btnMenus As List(Of Button) = frmMenu.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Button)).ToList
            Assert.Equal("Menu Title", frmMenu.Text)
            Assert.Equal({"Missing", "Script"}, btnMenus.Select(Function(b) b.Text))

            btnMenus(0).PerformClick()
            Assert.NotNull(strBox)
            Assert.True(frmMenu.Visible)

            btnMenus(1).PerformClick()
            Pump(Function() IO.File.Exists("started"))
            Assert.True(IO.File.Exists("started"))
            Assert.False(frmMenu.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ReportLoadsItsLayout()
        ' LoadLayout throws when ActiveReport1.rpx is not found through the report's type.
        Dim objReport As New MateStartMain.ActiveReport1
    End Sub

    <Fact>
    Public Sub SecondStartExitsWhileTheFirstRuns()
        Dim strStart As String = """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MateStartMain.exe") & """"
        Dim prcStarts As New List(Of Process)
        Try
            prcStarts.Add(Process.Start("mono", strStart))
            Threading.Thread.Sleep(3000)
            prcStarts.Add(Process.Start("mono", strStart))
            Assert.True(prcStarts(1).WaitForExit(15000))
            Assert.Equal(0, prcStarts(1).ExitCode)
            Assert.False(prcStarts(0).HasExited)
        Finally
            For Each prcStart As Process In prcStarts.Where(Function(p) Not p.HasExited)
                prcStart.Kill()
            Next
        End Try
    End Sub
End Class
