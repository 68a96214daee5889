''' <summary>
''' Keeps this form as a minimized host window that opens the settings menu dialog on demand. Load
''' reads the first qualifying Menu.ini line to set the window title. Shown exits if another process
''' with the same name is running, and otherwise minimizes the form and clears blnMax. After that,
''' each restore to Normal opens the menu modally and minimizes the form again.
''' </summary>
Public Class Form1
    '初期設定メニュー
    Private mobjMenu As New Menu1024.mfrmMENU

    ''' <summary>
    ''' Stays True until Shown minimizes the form, so size changes during startup do not open the
    ''' menu.
    ''' </summary>
    Dim blnMax As Boolean = True

    '端末・印刷設定KEY
    Private strMenuIniFile As String = "INI\端末設定\Menu.ini"

    '***************************************************************************************
    '処理概要 : フォームロード
    '***************************************************************************************
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FStreamRead As System.IO.StreamReader   '処理ファイルリード用
        Dim mstrData() As String                    'データ格納

        'ファイルの存在確認
        If My.Computer.FileSystem.FileExists(strMenuIniFile) Then
            'ファイルをオープンする　
            FStreamRead = New System.IO.StreamReader(strMenuIniFile, System.Text.Encoding.Default)
            Try

                While FStreamRead.Peek <> -1
                    'SplitにてCSVデータ桁割り
                    mstrData = Split(FStreamRead.ReadLine, ",")
                    ' Lines with fewer than five fields, a leading "#", or a non-numeric value in
                    ' any of the first three fields are skipped.
                    If UBound(mstrData) < 4 OrElse Mid(mstrData(0), 1, 1) = "#" OrElse Not (IsNumeric(mstrData(0)) And IsNumeric(mstrData(1)) And IsNumeric(mstrData(2))) Then

                    ElseIf CInt(mstrData(0)) = 0 And CInt(mstrData(1)) = 0 And CInt(mstrData(2)) = 0 Then
                        ' Reading stops at the first line whose first three fields are all 0; for
                        ' example "0,0,0,x,Sales" sets the title to "Sales". A blank fifth field
                        ' leaves the default caption.
                        If mstrData(4).Trim = "" Then
                            Exit While
                        Else
                            Me.Text = mstrData(4).Trim
                            Exit While
                        End If
                    End If

                End While

            Finally
                ' The Finally block closes the file even if reading or CInt throws.
                FStreamRead.Close()
            End Try
        End If

    End Sub

    Private Sub Form1_MaximumSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MaximumSizeChanged
        ' Unlike SizeChanged, this path neither checks nor sets blnMax.
        Me.WindowState = FormWindowState.Minimized
        Dim objMenu As New Menu1024.mfrmMENU
        objMenu.ShowDialog()
        objMenu = Nothing
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim strMyProcessName As String
        strMyProcessName = System.Diagnostics.Process.GetCurrentProcess.ProcessName
        '=====現在の起動中のプロセス一覧を取得したのち、自身のプロセス名と比較し起動数を取得する
        If System.Diagnostics.Process.GetProcessesByName(strMyProcessName).Length > 1 Then
            ' A count above one means another process with this name already exists, and End
            ' terminates the application immediately.
            MsgBox("すでに　ＭＡＴＥプログラムは起動中です。")
            End
        Else
            Me.WindowState = FormWindowState.Minimized
            blnMax = False
        End If
    End Sub

    ''' <summary>
    ''' Only a restore to Normal, such as clicking the taskbar button, reaches the menu.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        '※「最大サイズ」、「最小サイズ」が同じであれば起動時から弾ける
        If Me.WindowState = FormWindowState.Normal Then
            ' The menu is modal; blnMax stays True while it is open, so this handler does not
            ' open it a second time, and the form is minimized again afterwards.
            If Not blnMax Then
                blnMax = True
                Dim objMenu As New Menu1024.mfrmMENU
                objMenu.ShowDialog()
                objMenu = Nothing

                Me.WindowState = FormWindowState.Minimized
                ' Clearing the flag only after minimizing lets the next restore open the menu
                ' again.
                blnMax = False
            End If
        End If
    End Sub
End Class
