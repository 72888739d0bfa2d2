''' <summary>
''' Menu that hands control to one command screen at a time. The device button opens DlgDev
''' directly. The other three buttons first call IniDev and, if it returns nonzero, leave the menu
''' open. Otherwise they build the screen that matches the sender. Each successful choice shows the
''' new screen before closing the menu, and the end button only closes the menu.
''' </summary>
Public Class DlgInx
    '=======================================================
    ' メニュー
    '=======================================================

    ' デバイスオープン/クローズボタンクリック
    Private Sub BtnDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDev.Click
        Dim FrmDev As New DlgDev

        ' DlgDevコマンドフォームを表示
        FrmDev.Show()
        Me.Close()

    End Sub

    ' Ｘ軸原点復帰動作／Ｘ軸位置決め動作／ＸＹ軸直線補間動作ボタンクリック
    Private Sub BtnAxis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOrg.Click, BtnPos.Click, BtnLin.Click
        Dim Frm As Form

        ' ボードID = 0 のデバイスオープン（失敗時はIniDevがメッセージを出す）
        If IniDev() <> 0 Then
            Exit Sub
        End If

        If sender Is BtnOrg Then
            Frm = New DlgOrg
        ElseIf sender Is BtnPos Then
            Frm = New DlgPos
        Else
            Frm = New DlgLin
        End If

        ' コマンドフォームを表示
        Frm.Show()
        Me.Close()

    End Sub

    ' 終了ボタンクリック
    Private Sub BtnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        Me.Close()
    End Sub

End Class
