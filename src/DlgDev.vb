''' <summary>
''' Walks the user through choosing, opening and closing a board using shared globals: the device
''' query fills gHpcDevInfo and gCnt, and the selected entry is copied into gHpcDevInfo2, which the
''' open call uses to set hDeviceID. Buttons are enabled and disabled to keep the order query, then
''' select, then open, then close. Closing the form calls hcp530_QuickStop and hcp530_DevClose on
''' hDeviceID and then shows a DlgInx form.
''' </summary>
Public Class DlgDev
    '=======================================================
    ' デバイスオープン/クローズ
    '=======================================================

    ' フォームが読み込まれる時
    Private Sub DlgDev_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ComboBoxの初期化
        CmbID.Text = ""

    End Sub

    ' フォームがクローズした後
    Private Sub DlgDev_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The DlgInx form is created before the stop and close calls and shown after them, so
        ' control passes back to it when this dialog closes.
        Dim FrmINIt As New DlgInx

        '強制停止
        hcp530_QuickStop(hDeviceID, 15)

        'デバイスクローズ
        hcp530_DevClose(hDeviceID)

        ' DlgInxコマンドフォームを表示
        FrmINIt.Show()

    End Sub

    ' ボードID取得ボタンクリック
    Private Sub BtnDevInf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDevInf.Click
        Dim rc As Integer           ' 戻り値
        Dim i As Short              ' 制御用

        ' デバイス情報を取得する
        rc = hcp530_GetDevInfo(gCnt, gHpcDevInfo(0))    ' デバイス情報
        ' A nonzero return is treated as failure: the code is shown in hex and the combo box and
        ' buttons stay as they were.
        If rc <> 0 Then
            MessageBox.Show("デバイス情報が取得できません." + Chr(13) + Chr(10) + _
                            "戻り値：" + Hex(rc))
            Exit Sub
        End If

        ' ディバイス情報の更新
        gHpcDevInfo2 = gHpcDevInfo(0)

        ' コンボボックスの初期化
        CmbID.Items.Clear()

        ' コンボボックスにIDを設定
        For i = 0 To gCnt - 1
            ' Entries are added in array order, so each combo index equals its gHpcDevInfo index,
            ' which CmbID_SelectedIndexChanged relies on.
            CmbID.Items.Add(gHpcDevInfo(i).dwBoardID)
        Next

        ' コンボボックス選択
        CmbID.Text = CmbID.Items(0)

        ' ボタンコントロール
        BtnDevOpn.Enabled = True
        ' Querying is disabled after one success, so the list is not rebuilt while the user is
        ' choosing.
        BtnDevInf.Enabled = False
        CmbID.Enabled = True

    End Sub

    ' デバイスオープンボタンクリック
    Private Sub BtnDevOpn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDevOpn.Click
        Dim rc As Integer       ' 戻り値
        Dim strHndl As String   ' デバイスハンドル表示用の変数

        ' デバイスオープン
        rc = hcp530_DevOpen(hDeviceID, gHpcDevInfo2)    ' デバイスオープン
        If rc <> 0 Then
            MessageBox.Show("デバイスオープンできません" + Chr(13) + Chr(10) + _
                            "戻り値：" + Hex(rc))
            Exit Sub
        End If

        ' デバイス情報の表示
        strHndl = Hex(hDeviceID)
        ' Left-pads the hex handle to 8 digits; for example "1A2B" has length 4, so case 4 gives
        ' "00001A2B". Lengths of 8 or more match no case and are left unchanged.
        Select Case (8 - Len(strHndl))
            Case 1
                strHndl = "0" + strHndl
            Case 2
                strHndl = "00" + strHndl
            Case 3
                strHndl = "000" + strHndl
            Case 4
                strHndl = "0000" + strHndl
            Case 5
                strHndl = "00000" + strHndl
            Case 6
                strHndl = "000000" + strHndl
            Case 7
                strHndl = "0000000" + strHndl
        End Select
        '　デバイス情報の表示
        LblHndl.Text = "デバイスハンドル：" + strHndl + "h"
        ' The I/O address is shown in hex and the other fields in decimal.
        LblDev.Text = "*** デバイス情報 ***" + Chr(13) + Chr(10) + _
                      "バス番号：        " + CStr(gHpcDevInfo2.nBusNumber) + Chr(13) + Chr(10) + _
                      "デバイス番号：    " + CStr(gHpcDevInfo2.nDeviceNumber) + Chr(13) + Chr(10) + _
                      "I/Oアドレス：     " + Hex(gHpcDevInfo2.dwIoPortAddress) + Chr(13) + Chr(10) + _
                      "IRQ番号：         " + CStr(gHpcDevInfo2.dwIrqNo) + Chr(13) + Chr(10) + _
                      "管理番号：        " + CStr(gHpcDevInfo2.dwNumber) + Chr(13) + Chr(10) + _
                      "ボードID：        " + CStr(gHpcDevInfo2.dwBoardID)

        ' ボタンコントロール
        BtnDevOpn.Enabled = False
        BtnDevInf.Enabled = False
        ' While a device is open, the selection is locked so gHpcDevInfo2 cannot change under the
        ' open handle.
        CmbID.Enabled = False
        BtnDevCls.Enabled = True
    End Sub

    ' デバイスクローズボタンクリック
    Private Sub BtnDevCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDevCls.Click
        '　デバイスクローズ
        hcp530_DevClose(hDeviceID) 'デバイスクローズ

        '表示クリア
        LblHndl.Text = ""
        LblDev.Text = ""

        '　ボタンコントロール
        BtnDevOpn.Enabled = True
        BtnDevInf.Enabled = True
        CmbID.Enabled = True
        BtnDevCls.Enabled = False
    End Sub

    ' CmbID選択変更
    Private Sub CmbID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbID.SelectedIndexChanged
        ' The chosen entry becomes the one BtnDevOpn_Click passes to hcp530_DevOpen.
        gHpcDevInfo2 = gHpcDevInfo(CmbID.SelectedIndex)
    End Sub

End Class
