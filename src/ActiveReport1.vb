Public Class ActiveReport1
    Inherits DataDynamics.ActiveReports.ActiveReport

    Public Sub New()
        MyBase.New()

        '
        ' ActiveReports 11.0J デザイナから作成された Visual Basic コードを
        ' 直接使用する場合、以下の InitializeReport コードのコメントを解除してください。
        '
        Me.InitializeReport()
    End Sub

    ''' <summary>
    ''' The layout comes from the ActiveReport1.rpx resource found through this type, so both names
    ''' must match.
    ''' </summary>
    Private Sub InitializeReport()
        ' レイアウトファイル
        Me.LoadLayout(Me.GetType, "ActiveReport1.rpx")

    End Sub

End Class
