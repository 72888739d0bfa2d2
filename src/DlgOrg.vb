' Runs origin-return moves on axis 0 of the device held in hDeviceID through cp530l1a calls, and
' shows the axis state. Load sets default inputs and the FL speed, then starts a 100 ms timer.
' Each of the three start buttons writes an origin mode, the ELS setting, the FH speed from TxtFH
' and the operation mode, then starts motion and disables all three buttons. The timer tick reads
' the main status and turns the buttons back on once a stop bit appears; it also refreshes signal
' colours, position and speed. Radio buttons send their own TabIndex as a setting value, read
' late-bound, which Option Strict Off allows. Closing stops all axes, closes the device and opens
' DlgInx.
Option Strict Off
Option Explicit On 
Public Class DlgOrg

    ''' <summary>
    ''' Each array holds the two radio buttons of one group, filled in Load so both buttons' Click
    ''' events can go to one shared handler.
    ''' </summary>
    Dim rbtnXels(2) As RadioButton
    Dim rbtnXalm(2) As RadioButton
    Dim rbtnXols(2) As RadioButton
    Dim rbtnXsvon(2) As RadioButton

    '-------------------------------------------------------------
    '   フォームロード
    '
    '   機能：　各種変数の初期化をおこなう
    '-------------------------------------------------------------
    Private Sub DlgOrg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Ret As Integer             '関数戻り値

        '*****************************************
        '***  各変数の初期化
        '*****************************************
        OptXels0.Checked = True
        ' Only the first button of each group is checked here; no device call is made for these
        ' defaults, so the board keeps whatever ELS, alarm, OLS and servo settings it already has
        ' until a button is clicked.
        OptXalm0.Checked = True
        OptXols0.Checked = True
        OptXsvon0.Checked = True

        ' The default FH speed is 4000, and typing is limited to five characters (at most 99999);
        ' TxtFH_TextChanged reduces the text to a number on every change.
        TxtFH.Text = "4000"
        TxtFH.MaxLength = 5

        'FAST速度設定
        Ret = cp530l1a.hcp530_SetFLSpd _
                    (hDeviceID, 0, 400)
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            ' After a failed FL speed write, Load exits here, so the timer never starts and the
            ' radio button Click handlers below are never attached.
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
            Exit Sub
        End If

        ' Starts status polling: OrgStsTmr_Tick runs every 100 ms while the dialog is open.
        OrgStsTmr.Enabled = True
        OrgStsTmr.Interval = 100

        ' Only indexes 0 and 1 of each array are filled.
        rbtnXels(0) = OptXels0
        rbtnXels(1) = OptXels1
        rbtnXalm(0) = OptXalm0
        rbtnXalm(1) = OptXalm1
        rbtnXols(0) = OptXols0
        rbtnXols(1) = OptXols1
        rbtnXsvon(0) = OptXsvon0
        rbtnXsvon(1) = OptXsvon1

        ' Each handler is attached to Click with the clicked button as sender, so that button's
        ' TabIndex becomes the value sent. A click on a button that is already checked sends the
        ' setting again.
        AddHandler rbtnXels(0).Click, AddressOf OptXels_CheckedChanged
        AddHandler rbtnXels(1).Click, AddressOf OptXels_CheckedChanged
        AddHandler rbtnXalm(0).Click, AddressOf OptXalm_CheckedChanged
        AddHandler rbtnXalm(1).Click, AddressOf OptXalm_CheckedChanged
        AddHandler rbtnXols(0).Click, AddressOf OptXols_CheckedChanged
        AddHandler rbtnXols(1).Click, AddressOf OptXols_CheckedChanged
        AddHandler rbtnXsvon(0).Click, AddressOf OptXsvon_CheckedChanged
        AddHandler rbtnXsvon(1).Click, AddressOf OptXsvon_CheckedChanged

    End Sub

    '-------------------------------------------------------------
    '   X軸データ更新画面アンロード時処理
    '
    '   機能：前画面へ遷移する。
    '-------------------------------------------------------------
    Private Sub DlgOrg_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' The next dialog is created first but shown only after the axes are stopped and the
        ' device is closed.
        Dim MyDli As New DlgInx

        ' The timer is turned off before the device is closed, so no later tick reads status from
        ' a closed handle.
        OrgStsTmr.Enabled = False

        'すべての軸に急停止コマンド発行
        cp530l1a.hcp530_QuickStop(hDeviceID, 15)

        'デバイスクローズ
        Call cp530l1a.hcp530_DevClose(hDeviceID)
        MyDli.Show()

    End Sub

    '-------------------------------------------------------------
    '  OLS検出モード
    '
    '-------------------------------------------------------------
    Private Sub BtnOrg0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOrg0.Click
        Dim Ret, tfh As Integer        '関数戻り値

        'OLS検出モード設定
        Ret = cp530l1a.hcp530_SetOrgMode _
                    (hDeviceID, 0, 1)

        'Elsラッチ設定
        If Ret = 0 Then
            ' The ELS setting follows OptXels1 at start time. The fourth argument is 0 here and in
            ' BtnOrg1, but 1 for the ELS-shared mode in BtnOrg2.
            Ret = cp530l1a.hcp530_SetEls _
                    (hDeviceID, 0, OptXels1.Checked, 0)
        End If

        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            ' The move is not started if the mode or ELS write fails, and the speed text is never
            ' parsed.
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
            Exit Sub
        End If

        '動作速度設定
        Try
            ' After the TextChanged filter the text is normally digits, so CInt mostly succeeds;
            ' the Catch handles text it cannot convert.
            tfh = CInt(TxtFH.Text)
        Catch
            MessageBox.Show("動作速度が設定範囲外です．")
            Exit Sub
        End Try

        ' FH速度設定
        Ret = cp530l1a.hcp530_WritFHSpd _
                    (hDeviceID, 0, tfh)
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            ' A nonzero result from the FH write is reported as a speed out of range, and no
            ' operation mode is written.
            MessageBox.Show("動作速度設定範囲外です." & vbCrLf & "戻り値：" & Hex(Ret))
            Exit Sub
        End If

        '制御モード設定
        Ret = cp530l1a.hcp530_WritOpeMode _
                    (hDeviceID, 0, &H18S)

        ' AccStart runs only if the mode write succeeded; Ret then holds the result of whichever
        ' call ran last, so one check below covers both.
        If Ret = 0 Then
            Ret = cp530l1a.hcp530_AccStart _
                        (hDeviceID, 1)

            If Ret = 0 Then
                ' All start buttons stay disabled until OrgStsTmr_Tick sees a stop bit. The result
                ' labels are cleared so the previous run's outcome is not shown during this one.
                BtnOrg0.Enabled = False
                BtnOrg1.Enabled = False
                BtnOrg2.Enabled = False

                LblXerr.Text = ""
                LblXint.Text = ""
            End If
        End If
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '  OLS+Z相指令モード
    '
    '-------------------------------------------------------------
    Private Sub BtnOrg1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOrg1.Click
        ' The same sequence as BtnOrg0_Click, except that origin mode 2 is written instead of 1.
        Dim Ret, tfh As Integer        '関数戻り値

        'OLS+Z相指令モード設定
        Ret = cp530l1a.hcp530_SetOrgMode _
                    (hDeviceID, 0, 2)

        'Elsラッチ設定
        If Ret = 0 Then
            Ret = cp530l1a.hcp530_SetEls _
                    (hDeviceID, 0, OptXels1.Checked, 0)
        End If

        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
            Exit Sub
        End If


        '動作速度設定
        Try
            tfh = CInt(TxtFH.Text)
        Catch
            MessageBox.Show("動作速度が設定範囲外です．")
            Exit Sub
        End Try

        ' FH速度設定
        Ret = cp530l1a.hcp530_WritFHSpd _
                    (hDeviceID, 0, tfh)
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("動作速度設定範囲外です." & vbCrLf & "戻り値：" & Hex(Ret))
            Exit Sub
        End If

        '制御モード設定
        Ret = cp530l1a.hcp530_WritOpeMode _
                    (hDeviceID, 0, &H18S)
        If Ret = 0 Then
            Ret = cp530l1a.hcp530_AccStart _
                        (hDeviceID, 1)
            If Ret = 0 Then
                BtnOrg0.Enabled = False
                BtnOrg1.Enabled = False
                BtnOrg2.Enabled = False

                LblXerr.Text = ""
                LblXint.Text = ""
            End If
        End If

        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '  ELS兼用原点復帰モード
    '
    '-------------------------------------------------------------
    Private Sub BtnOrg2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOrg2.Click
        ' The same sequence as BtnOrg0_Click, except that origin mode 6 is written and SetEls gets
        ' 1 as its last argument.
        Dim Ret, tfh As Integer        '関数戻り値

        'ELS兼用原点復帰モード設定
        Ret = cp530l1a.hcp530_SetOrgMode _
                    (hDeviceID, 0, 6)

        'Elsラッチ設定
        If Ret = 0 Then
            Ret = cp530l1a.hcp530_SetEls _
                    (hDeviceID, 0, OptXels1.Checked, 1)
        End If

        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
            Exit Sub
        End If

        '動作速度設定
        Try
            tfh = CInt(TxtFH.Text)
        Catch
            MessageBox.Show("動作速度が設定範囲外です．")
            Exit Sub
        End Try
        
        ' FH速度設定
        Ret = cp530l1a.hcp530_WritFHSpd _
                    (hDeviceID, 0, tfh)
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("動作速度設定範囲外です." & vbCrLf & "戻り値：" & Hex(Ret))
            Exit Sub
        End If

        '制御モード設定
        Ret = cp530l1a.hcp530_WritOpeMode _
                    (hDeviceID, 0, &H18S)

        If Ret = 0 Then
            Ret = cp530l1a.hcp530_AccStart _
                        (hDeviceID, 1)
            If Ret = 0 Then
                BtnOrg0.Enabled = False
                BtnOrg1.Enabled = False
                BtnOrg2.Enabled = False

                LblXerr.Text = ""
                LblXint.Text = ""
            End If
        End If

        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '  停止
    '
    '-------------------------------------------------------------
    Private Sub BtnStp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStp.Click
        ' The stop is only requested here; the start buttons are turned back on by the timer once
        ' the main status shows the axis stopped.
        Dim Ret As Integer        '関数戻り値

        '減速停止
        Ret = cp530l1a.hcp530_DecStop _
                    (hDeviceID, 1)
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '   ＥＬＳ（グループ）
    '
    '   機能：　ＥＬＳ設定を実施する
    '-------------------------------------------------------------
    Private Sub OptXels_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptXels.CheckedChanged
        Dim Ret As Integer        '関数戻り値
        Dim mode As Short

        ' The value sent is the clicked button's TabIndex, read late-bound from Object, so
        ' changing the tab order in the designer changes what is written to the device.
        mode = sender.TabIndex

        ' +ELS設定
        Ret = cp530l1a.hcp530_SetEls _
                    (hDeviceID, 0, mode, 0)
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '   ＳＶアラーム（グループ）
    '
    '   機能：　ＳＶアラーム設定を実施する
    '-------------------------------------------------------------
    Private Sub OptXalm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptXalm.CheckedChanged
        Dim Ret As Integer        '関数戻り値
        Dim mode As Short

        mode = sender.TabIndex

        ' ＳＶアラーム信号設定
        Ret = cp530l1a.hcp530_SetSvAlm _
                    (hDeviceID, 0, mode, 0)
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '   ＯＬＳ
    '
    '   機能：　ＯＬＳを設定する。
    '-------------------------------------------------------------
    Private Sub OptXols_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptXols.CheckedChanged
        ' Unlike the other group handlers, TabIndex is passed straight to SetOls without going
        ' through a Short variable.
        Dim Ret As Integer        '関数戻り値

        ' ＯＬＳ設定
        Ret = cp530l1a.hcp530_SetOls _
                    (hDeviceID, 0, sender.TabIndex)

        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '   ＳＶステータス
    '
    '   機能：　ＳＶステータスを設定する
    '-------------------------------------------------------------
    Private Sub OptXsvon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptXsvon.CheckedChanged
        Dim Ret As Integer        '関数戻り値
        Dim mode As Short

        ' Any nonzero TabIndex turns the servo on; TabIndex 0 turns it off.
        mode = sender.TabIndex

        '設定実行
        If mode <> 0 Then
            Ret = cp530l1a.hcp530_SvOn _
                        (hDeviceID, 1)
        Else
            Ret = cp530l1a.hcp530_SvOff _
                        (hDeviceID, 1)
        End If
        'エラーの場合、エラーメッセージを出力
        If Ret <> 0 Then
            MsgBox("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(Ret))
        End If

    End Sub

    '-------------------------------------------------------------
    '   テキスト変更
    '
    '   機能：　頭何文字を残す。
    '           数値が入っているとき、valを使用して残す。
    '           0-9のみ残す
    '-------------------------------------------------------------
    Private Sub TxtFH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFH.TextChanged
        Dim i As Short           '
        Dim j As Short           '
        Dim CharWk As String     '文字列処理用文字型変数
        Dim vv As String
        ' Tail is measured before the text is rewritten, so the cursor can be put back the same
        ' distance from the end. For example, in "12a4" with the cursor after "a", SelectionStart
        ' is 3 and Tail is 1; the text becomes "124" and the cursor moves to 2, just before "4".
        Dim Tail As Integer = Len(TxtFH.Text) - TxtFH.SelectionStart   'カーソルから末尾までの文字数

        '0-9のみ残すようにする
        If IsNumeric(TxtFH.Text) Then
            ' Text that IsNumeric accepts as a whole is passed through Val, which drops leading
            ' zeros: "0400" becomes "400". Assigning Text raises this handler again when the text
            ' changes, but the second pass finds it already in this form.
            TxtFH.Text = CStr(Val(TxtFH.Text))
        Else
            j = Len(TxtFH.Text)

            ' Each character that is not numeric on its own is dropped, so "4a0b0" builds "400" in
            ' vv.
            For i = 1 To j
                CharWk = Mid(TxtFH.Text, i, 1)

                If IsNumeric(CharWk) = False Then
                    CharWk = ""
                End If

                vv = vv & CharWk
            Next

            ' If no character was kept, vv stays Nothing, Val returns 0 and the box shows "0", so
            ' the text never stays empty.
            TxtFH.Text = CStr(Val(vv))

        End If
        ' 書き換えた後もカーソルを末尾から同じ位置に置く
        TxtFH.SelectionStart = Math.Max(0, Len(TxtFH.Text) - Tail)

    End Sub

    '-------------------------------------------------------------
    '   画面定周期処理
    '
    '   機能：　ステータスを読み込み画面に表示する。
    '-------------------------------------------------------------
    Private Sub OrgStsTmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrgStsTmr.Tick
        Dim Ret As Integer        '関数戻り値
        Dim ErrCode As Integer    'エラー要因
        Dim Event1 As Integer     '割り込み要因
        Dim Ctr As Integer        '現在位置
        Dim Spd As Integer       '現在速度
        Dim SubSts As Short       '軸副ステータス
        Dim MainSts As Short      '軸主ステータス

        '軸主ステータス読込
        Ret = cp530l1a.hcp530_ReadMainSts _
                    (hDeviceID, 0, MainSts)
        ' If the main status cannot be read, nothing on screen changes during this tick, including
        ' the signal, position and speed labels below.
        If Ret = 0 Then
            'モーション中でない場合
            If MainSts And 48 Then
                ' 異常停止の場合
                If MainSts And 16 Then
                    ' Main status bit 16 marks an error stop and bit 32 an event stop; either one
                    ' (mask 48) means motion has ended.
                    LblXint.Text = "エラー終了"

                    'エラーコード読込
                    Ret = cp530l1a.hcp530_ReadErrorSts _
                                (hDeviceID, 0, ErrCode)
                    'ステータスが読み込めた場合
                    If Ret = 0 Then
                        ' The error bits are checked in order 32, 64, 128, and later matches
                        ' overwrite earlier ones. For example, ErrCode 96 leaves the "-XELS" text.
                        ' If none of the three bits is set, LblXerr keeps the empty text set at
                        ' start.
                        If (ErrCode And 32) Then
                            LblXerr.Text = "+XELS入力ONによる停止"
                        End If
                        If (ErrCode And 64) Then
                            LblXerr.Text = "-XELS入力ONによる停止"
                        End If
                        If (ErrCode And 128) Then
                            LblXerr.Text = "XSVALM入力ONによる停止"
                        End If
                    End If
                End If

                'イベントステータス
                If MainSts And 32 Then
                    'ステータス読込
                    Ret = cp530l1a.hcp530_ReadEventSts _
                                (hDeviceID, 0, Event1)
                    If Ret = 0 Then
                        ' Event bit 1 is reported as a normal stop. It is checked separately, so
                        ' it replaces "エラー終了" when both stop bits are set.
                        If Event1 And 1 Then
                            LblXint.Text = "正常停止"
                        End If
                    End If
                End If

                ' The start buttons are turned back on for either kind of stop. This check runs on
                ' every tick, so they also stay enabled while the axis is idle.
                BtnOrg0.Enabled = True
                BtnOrg1.Enabled = True
                BtnOrg2.Enabled = True
            End If

            '軸副ステータスを読込
            Ret = cp530l1a.hcp530_ReadSubSts _
                        (hDeviceID, 0, SubSts)

            'サブステータス読み取りが成功している場合
            If Ret = 0 Then
                'SVステータス。ONの場合、ステータス画面のLblXsvonを緑色とする
                If (SubSts And 1) Then
                    ' Each sub-status bit (1 servo on, 2048 alarm, 4096 +ELS, 8192 -ELS, 16384
                    ' OLS) sets one label's colour. These bits are read on every tick, whether the
                    ' axis is moving or not.
                    LblXsvon.BackColor = Color.Lime
                Else
                    LblXsvon.BackColor = Color.White
                End If

                'SVアラームの場合、ステータス画面のLblXalmを赤色とする
                If (SubSts And 2048) Then
                    LblXalm.BackColor = Color.Red
                Else
                    LblXalm.BackColor = Color.White
                End If

                '+ELS入力である場合、ステータス画面のLblXpelを赤色とする
                If (SubSts And 4096) Then
                    LblXpel.BackColor = Color.Red
                Else
                    LblXpel.BackColor = Color.White
                End If

                '-ELS入力である場合、ステータス画面のLblXmelを赤色とする
                If (SubSts And 8192) Then
                    LblXmel.BackColor = Color.Red
                Else
                    LblXmel.BackColor = Color.White
                End If

                'OLS入力であるの場合、ステータス画面のLblXolsを緑色にする
                If (SubSts And 16384) Then
                    LblXols.BackColor = Color.Lime

                Else
                    LblXols.BackColor = Color.White
                End If
            End If

            ' 現在位置読込
            Ret = cp530l1a.hcp530_ReadCtr _
                        (hDeviceID, 0, 1, Ctr)
            ' エラーがないの場合、現在位置数を画面に出す
            If Ret = 0 Then
                ' Each read has its own result check, so a failed position or speed read leaves
                ' the last value shown rather than clearing it.
                LblXpos.Text = CStr(Ctr)
            End If

            ' 現在速度読込
            Ret = cp530l1a.hcp530_ReadSpd _
                    (hDeviceID, 0, Spd)
            ' エラーがないの場合、現在速度数を画面に出す
            If Ret = 0 Then
                ' The raw speed value is shown without scaling.
                LblXspd.Text = CStr(Spd)
            End If

        End If
    End Sub
End Class
