''' <summary>
''' Drives one axis of a motion device through the cp530l1a calls, using the device handle hDeviceID
''' and the shared flag gStart. On load it fills in a default distance and speed, sets the FL speed,
''' starts a 100 ms status timer and wires the option buttons to the limit, alarm and servo
''' settings. The two move buttons write speed, distance and mode, start motion, record in gStart
''' which start call was used, and disable the command buttons. The timer tick polls status,
''' refreshes the labels and re-enables the buttons once the main status reports an end. The stop
''' button picks its stop call from gStart, and closing the form stops motion, closes the device and
''' opens a DlgInx form.
''' </summary>
Public Class DlgPos
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'Windows フォーム デザイナでのインスタンスを初期化する為に必要です。
        InitializeComponent()

    End Sub

#End Region

    ' DlgPos      : Ｘ軸位置決め動作　ダイアログボックス

    Private rbtnXels(2) As RadioButton
    ''' <summary>
    ''' Each of these arrays holds the two option buttons of one setting and is filled in
    ''' DlgPos_Load; only indexes 0 and 1 are assigned, though each array has three slots.
    ''' </summary>
    Private rbtnXalm(2) As RadioButton
    Private rbtnXsvon(2) As RadioButton

    Private Sub PosStsTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosStsTmr.Tick
        Dim Ctr, EvSts, ErSts, ret As Integer
        Dim ucMainSts, ucSubSts As Short

        ' デバイスステータスの取得
        ret = cp530l1a.hcp530_ReadMainSts(hDeviceID, 0, ucMainSts)
        ' When the main status read fails, nothing on the form changes, so the labels keep their
        ' last values until a later tick succeeds.
        If ret = 0 Then
            ' Mask &H30 combines the two end bits tested below, &H10 for an error end and &H20 for
            ' a normal end; the buttons are re-enabled only when one of them is set.
            If (ucMainSts And &H30S) Then
                'エラー終了 or 正常終了
                If (ucMainSts And &H10S) Then
                    'エラーが原因で終了した場合
                    LblXint.Text = "エラー終了"
                    ret = cp530l1a.hcp530_ReadErrorSts(hDeviceID, 0, ErSts)
                    If ret = 0 Then
                        ' The three error bits are tested in order and each one overwrites the
                        ' label, so with &H20 and &H80 both set the XSVALM message is the one left
                        ' shown.
                        If (ErSts And &H20S) Then
                            LblXerr.Text = "+XELS入力ONによる停止"
                        End If
                        If (ErSts And &H40S) Then
                            LblXerr.Text = "-XELS入力ONによる停止"
                        End If
                        If (ErSts And &H80S) Then
                            LblXerr.Text = "XSVALM入力ONによる停止"
                        End If
                    End If
                End If
                If (ucMainSts And &H20S) Then
                    '正常終了の場合
                    ret = cp530l1a.hcp530_ReadEventSts(hDeviceID, 0, EvSts)
                    If ret = 0 Then
                        If (EvSts And &H1S) Then
                            LblXint.Text = "正常停止"
                        End If
                    End If
                End If
                ' コマンドボタンを押せるように
                BtnAPos.Enabled = True
                ' This ends the lock that BtnAPos_Click and BtnCPos_Click set; while neither end
                ' bit is set, the move and reset buttons stay disabled.
                BtnCPos.Enabled = True
                BtnCtrRst.Enabled = True
            End If

            'サブステータスの取得
            ret = cp530l1a.hcp530_ReadSubSts(hDeviceID, 0, ucSubSts)
            ' The sub status is read on every successful tick, whether or not motion has ended, so
            ' the indicator colours track the device even while the axis moves.
            If ret = 0 Then
                'SVON
                If (ucSubSts And &H1S) Then
                    LblXsvon.BackColor = System.Drawing.Color.Lime
                Else
                    LblXsvon.BackColor = System.Drawing.Color.White
                End If
                'SVALM
                If (ucSubSts And &H800S) Then
                    LblXalm.BackColor = System.Drawing.Color.Red
                Else
                    LblXalm.BackColor = System.Drawing.Color.White
                End If
                '+ELS
                If (ucSubSts And &H1000S) Then
                    LblXpel.BackColor = System.Drawing.Color.Red
                Else
                    LblXpel.BackColor = System.Drawing.Color.White
                End If
                '-ELS
                If (ucSubSts And &H2000S) Then
                    LblXmel.BackColor = System.Drawing.Color.Red
                Else
                    LblXmel.BackColor = System.Drawing.Color.White
                End If
            End If

            ' The counter and speed are refreshed on every tick, and each label is converted
            ' implicitly from the Integer read.
            ret = cp530l1a.hcp530_ReadCtr(hDeviceID, 0, 1, Ctr)
            If ret = 0 Then
                LblXpos.Text = Ctr
            End If
            Dim Spd As Integer
            ret = cp530l1a.hcp530_ReadSpd(hDeviceID, 0, Spd)
            If ret = 0 Then LblXspd.Text = Spd
        End If
    End Sub

    Private Sub DlgPos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim ret As Integer      'API戻り値
        ' ---- Ｘ軸位置決め動作 初期画面
        '初期値設定
        OptXels0.Checked = True
        OptXalm0.Checked = True
        OptXsvon0.Checked = True
        ' テキストボックスの初期設定
        TxtXdstnc.Text = "10000"
        ' MaxLength limits only typed input; 8 digits keeps the largest distance, 99999999, within
        ' Integer for the CInt in the move buttons.
        TxtXdstnc.MaxLength = 8
        TxtFH.Text = "4000"
        TxtFH.MaxLength = 5
        ' *** デバイスＩ／Ｆ初期データの設定
        ' FL-Speedの設定
        ret = cp530l1a.hcp530_SetFLSpd(hDeviceID, 0, 400)
        ' On failure the form returns here, so the timer never starts and the Click handlers below
        ' are never attached.
        If ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" + vbCrLf + "戻り値：" + Hex(ret))
            Exit Sub
        End If

        ' ---- ステータスタイマーの設定
        PosStsTmr.Enabled = True
        PosStsTmr.Interval = 100

        rbtnXels(0) = OptXels0
        rbtnXels(1) = OptXels1
        rbtnXalm(0) = OptXalm0
        rbtnXalm(1) = OptXalm1
        rbtnXsvon(0) = OptXsvon0
        rbtnXsvon(1) = OptXsvon1
        ' Besides their Handles clauses, the handlers run on each click of either button and take
        ' the setting from the clicked button's TabIndex.
        AddHandler rbtnXels(0).Click, AddressOf OptXels_CheckedChanged
        AddHandler rbtnXels(1).Click, AddressOf OptXels_CheckedChanged
        AddHandler rbtnXalm(0).Click, AddressOf OptXalm_CheckedChanged
        AddHandler rbtnXalm(1).Click, AddressOf OptXalm_CheckedChanged
        AddHandler rbtnXsvon(0).Click, AddressOf OptXsvon_CheckedChanged
        AddHandler rbtnXsvon(1).Click, AddressOf OptXsvon_CheckedChanged

    End Sub

    ''' <summary>
    ''' The timer is stopped before the device is closed, so no tick reads through the handle after
    ''' hcp530_DevClose.
    ''' </summary>
    Private Sub DlgPos_FormClosed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        Dim DlgInx As New DlgInx                      ' 新規Initial画面オブジェクト生成

        ' ---- ステータスタイマーの停止
        PosStsTmr.Enabled = False

        '緊急停止
        Call cp530l1a.hcp530_QuickStop(hDeviceID, 15)
        ' ---- Ｘ軸位置決め動作 デバイスクローズ
        Call cp530l1a.hcp530_DevClose(hDeviceID)
        DlgInx.Show()

    End Sub

    Private Sub BtnAPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAPos.Click
        Dim dstnc, spd As Integer       ' 動作変数
        Dim ret As Integer              ' API戻り値
        ' Ｘ軸移動量取得
        Try
            dstnc = CInt(TxtXdstnc.Text)
        Catch
            MessageBox.Show("移動量が設定範囲外です．")
            Exit Sub
        End Try

        ' Ｘ軸速度取得
        Try
            spd = CInt(TxtFH.Text)
        Catch
            MessageBox.Show("動作速度が設定範囲外です．")
            Exit Sub
        End Try

        ' Speed is written first; if it fails, the method returns before distance or mode are
        ' written.
        ret = cp530l1a.hcp530_WritFHSpd(hDeviceID, 0, spd)
        If ret <> 0 Then
            MessageBox.Show("動作速度設定範囲外です." + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If
        ' *** Ｘ軸高速位置決め動作
        ' Ｘ軸移動量設定
        ret = cp530l1a.hcp530_WritPos(hDeviceID, 0, dstnc)
        ' Each call runs only if the previous one returned 0, so ret ends up holding the first
        ' nonzero code, which the check at the end reports.
        If ret = 0 Then
            ret = cp530l1a.hcp530_WritOpeMode(hDeviceID, 0, 65)
            ' gStart is set as soon as the mode write succeeds, even if the start call then fails;
            ' BtnStp_Click reads it to choose hcp530_DecStop for 0 or hcp530_QuickStop for 1.
            If ret = 0 Then
                ' Ｘ軸駆動開始 ( 相対, １軸 )
                ret = cp530l1a.hcp530_AccStart(hDeviceID, 1)
                ' The buttons stay disabled until the timer tick sees an end bit in the main
                ' status.
                If ret = 0 Then
                    ' コマンドボタンを押せなくする
                    BtnAPos.Enabled = False
                    BtnCPos.Enabled = False
                    BtnCtrRst.Enabled = False
                    LblXerr.Text = ""
                    LblXint.Text = ""
                End If
                ' スタートを高速へ設定
                gStart = 0
            End If
        End If
        ' *** エラー処理
        If ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Follows the same sequence as BtnAPos_Click with the same mode value 65, but starts with
    ''' hcp530_CnstStartFH and sets gStart to 1, so a later stop uses hcp530_QuickStop.
    ''' </summary>
    Private Sub BtnCPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCPos.Click
        Dim dstnc, spd As Integer       ' 動作変数
        Dim ret As Integer              ' API戻り値
        ' Ｘ軸移動量取得
        Try
            dstnc = CInt(TxtXdstnc.Text)
        Catch
            MessageBox.Show("移動量が設定範囲外です．")
            Exit Sub
        End Try

        ' Ｘ軸速度取得
        Try
            spd = CInt(TxtFH.Text)
        Catch
            MessageBox.Show("動作速度が設定範囲外です．")
            Exit Sub
        End Try
        ret = cp530l1a.hcp530_WritFHSpd(hDeviceID, 0, spd)
        If ret <> 0 Then
            MessageBox.Show("動作速度設定範囲外です." + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If
        ' Ｘ軸移動量設定
        ret = cp530l1a.hcp530_WritPos(hDeviceID, 0, dstnc)
        If ret = 0 Then
            ret = cp530l1a.hcp530_WritOpeMode(hDeviceID, 0, 65)
            If ret = 0 Then
                ' Ｘ軸駆動開始 ( 相対, １軸 )
                ret = cp530l1a.hcp530_CnstStartFH(hDeviceID, 1)
                If ret = 0 Then
                    ' コマンドボタンを押せなくする
                    BtnAPos.Enabled = False
                    BtnCPos.Enabled = False
                    BtnCtrRst.Enabled = False
                    LblXerr.Text = ""
                    LblXint.Text = ""
                End If
                ' スタートを定速へ設定
                gStart = 1
            End If
        End If

        ' *** エラー処理
        If ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The new counter value appears in LblXpos on the next timer tick.
    ''' </summary>
    Private Sub BtnCtrRst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCtrRst.Click
        Dim ret As Integer              ' 戻り値

        ' *** Ｘ軸カウンタリセット
        ' 現在位置のカウンタを強制クリアする

        ' 値書込み
        ret = cp530l1a.hcp530_WritCtr(hDeviceID, 0, 0, 1)

        ' *** エラー処理
        If ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The move buttons never disable BtnStp, so it can be pressed during motion; the gStart value
    ''' left by the last move decides which stop call runs.
    ''' </summary>
    Private Sub BtnStp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStp.Click
        Dim ret As Integer              ' 戻り値
        If gStart = 0 Then
            ' *** Ｘ軸即減速停止
            ' 現在の駆動を終了する
            ret = cp530l1a.hcp530_DecStop(hDeviceID, 1)

        Else
            ret = cp530l1a.hcp530_QuickStop(hDeviceID, 1)
        End If

        ' *** エラー処理
        If ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The clicked button's TabIndex is sent as the mode to hcp530_SetEls, so changing the form's
    ''' tab order changes the value written to the device.
    ''' </summary>
    Private Sub OptXels_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptXels.CheckedChanged
        Dim ret As Integer              ' API戻り値
        Dim mode As Short

        mode = sender.TabIndex

        ret = cp530l1a.hcp530_SetEls(hDeviceID, 0, mode, 0)
        If ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' As with the limit setting, the clicked button's TabIndex becomes the mode passed to
    ''' hcp530_SetSvAlm.
    ''' </summary>
    Private Sub OptXalm_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
            OptXalm.CheckedChanged
        Dim ret As Integer      ' API戻り値
        Dim mode As Short

        mode = sender.TabIndex
        ' Ｘ軸アラーム
        ret = cp530l1a.hcp530_SetSvAlm(hDeviceID, 0, mode, 0)
        If ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If
    End Sub

    Private Sub OptXsvon_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptXsvon.CheckedChanged
        ' Ｘ軸SVON
        Dim ret As Integer      ' API戻り値
        Dim mode As Short

        mode = sender.TabIndex
        ' Any nonzero TabIndex turns the servo on, and a TabIndex of 0 turns it off.
        If mode Then
            ' SVON
            ret = cp530l1a.hcp530_SvOn(hDeviceID, 1)
        Else
            ' SVOFF
            ret = cp530l1a.hcp530_SvOff(hDeviceID, 1)
        End If

        If ret <> 0 Then
            MsgBox("エラーが発生しました!" + Chr(13) + Chr(10) + "戻り値：" + Hex(ret))
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the box to the numeric value of its text. A numeric string goes straight through
    ''' Val; anything else keeps only the characters IsNumeric accepts one at a time. For example,
    ''' "12a3" becomes "123", "007" becomes "7", and an emptied box becomes "0" because Val of the
    ''' empty result is 0.
    ''' </summary>
    Private Sub TxtFH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFH.TextChanged
        Dim i As Short
        Dim Length As Short
        Dim Str As String
        Dim RsltStr As String
        ' Tail is measured before the rewrite. With "12a3" and the cursor after "a"
        ' (SelectionStart 3), Tail is 1, so the cursor lands at 2 in "123", the same distance from
        ' the end. Math.Max stops the position from going negative when the text shrinks below
        ' Tail.
        Dim Tail As Integer = Len(TxtFH.Text) - TxtFH.SelectionStart   'カーソルから末尾までの文字数
        ' Ｘ軸速度
        If IsNumeric(TxtFH.Text) Then
            TxtFH.Text = Val(TxtFH.Text)
        Else
            Length = Len(TxtFH.Text)
            For i = 1 To Length
                Str = Mid(TxtFH.Text, i, 1)
                If Not IsNumeric(Str) Then Str = ""
                RsltStr = RsltStr + Str
            Next i
            TxtFH.Text = Val(RsltStr)
        End If
        ' 書き換えた後もカーソルを末尾から同じ位置に置く
        TxtFH.SelectionStart = Math.Max(0, Len(TxtFH.Text) - Tail)
    End Sub

    ''' <summary>
    ''' Applies the same filtering as TxtFH_TextChanged to the distance box. A minus sign survives
    ''' only when the whole text is numeric, as in "-500", because the character-by-character path
    ''' drops "-".
    ''' </summary>
    Private Sub TxtXdstnc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtXdstnc.TextChanged
        Dim i As Short
        Dim Length As Short
        Dim Str As String
        Dim RsltStr As String
        Dim Tail As Integer = Len(TxtXdstnc.Text) - TxtXdstnc.SelectionStart   'カーソルから末尾までの文字数
        ' Ｘ軸移動量
        If IsNumeric(TxtXdstnc.Text) Then
            TxtXdstnc.Text = Val(TxtXdstnc.Text)
        Else
            Length = Len(TxtXdstnc.Text)
            For i = 1 To Length
                Str = Mid(TxtXdstnc.Text, i, 1)
                If Not IsNumeric(Str) Then Str = ""
                RsltStr = RsltStr + Str
            Next i
            TxtXdstnc.Text = Val(RsltStr)
        End If
        ' 書き換えた後もカーソルを末尾から同じ位置に置く
        TxtXdstnc.SelectionStart = Math.Max(0, Len(TxtXdstnc.Text) - Tail)
    End Sub

End Class
