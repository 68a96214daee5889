''' <summary>
''' Builds a launcher menu at load from a comma-separated settings file, if that file exists. Lines
''' with numeric first three columns and at least five columns either set the window title, when
''' those three are all zero, or add a button. Each button keeps its program path in Tag. Clicking
''' it starts that program and closes the menu; if the start fails, a message appears and the menu
''' stays open.
''' </summary>
Public Class mfrmMENU

    '端末・印刷設定KEY
    Private strMenuIniFile As String = "INI\端末設定\Menu.ini"

    '***************************************************************************************
    '処理概要 : フォームロード（メニュー項目ごとにボタンを作成する）
    '***************************************************************************************
    Private Sub mfrmMENU_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FStreamRead As System.IO.StreamReader   '処理ファイルリード用
        Dim mstrData() As String                    'データ格納
        Dim btnMenu As Button                       'メニューボタン

        'ファイルの存在確認
        If My.Computer.FileSystem.FileExists(strMenuIniFile) Then
            'ファイルをオープンする　
            FStreamRead = New System.IO.StreamReader(strMenuIniFile, System.Text.Encoding.Default)
            Try

                While FStreamRead.Peek <> -1
                    'SplitにてCSVデータ桁割り
                    mstrData = Split(FStreamRead.ReadLine, ",")
                    ' Ignores lines with fewer than five columns, a leading "#", or non-numeric
                    ' first three columns; for example "1,0" has UBound 1 and is skipped.
                    If UBound(mstrData) < 4 OrElse Mid(mstrData(0), 1, 1) = "#" OrElse Not (IsNumeric(mstrData(0)) And IsNumeric(mstrData(1)) And IsNumeric(mstrData(2))) Then

                    ElseIf CInt(mstrData(0)) = 0 And CInt(mstrData(1)) = 0 And CInt(mstrData(2)) = 0 Then
                        ' A blank fifth column keeps the designer's title, and a later title line
                        ' replaces an earlier one.
                        If mstrData(4).Trim <> "" Then
                            Me.Text = mstrData(4).Trim
                        End If
                    Else
                        'ボタン：表示名＝4列目、起動プログラム＝3列目
                        btnMenu = New Button
                        btnMenu.Size = New Size(240, 32)
                        btnMenu.Text = mstrData(4).Trim
                        ' The path column travels in Tag to btnMenu_Click, which passes it to
                        ' Process.Start.
                        btnMenu.Tag = mstrData(3).Trim
                        AddHandler btnMenu.Click, AddressOf btnMenu_Click
                        Me.FlowLayoutPanel1.Controls.Add(btnMenu)
                    End If

                End While

            Finally
                ' Closes the reader even when reading a line or building a button throws.
                FStreamRead.Close()
            End Try
        End If

    End Sub

    '***************************************************************************************
    '処理概要 : 選択されたプログラムを起動し、メニューを閉じる
    '***************************************************************************************
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start(CStr(sender.Tag))
        Catch ex As Exception
            MsgBox(sender.Text & " を起動できません。" & vbCrLf & ex.Message)
            ' Returning here skips Me.Close, so the user can pick another entry.
            Exit Sub
        End Try
        Me.Close()
    End Sub
End Class
