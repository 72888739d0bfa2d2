' Runs a two-axis linear move on the motion controller opened as hDeviceID and mirrors its status
' on the form. Load fills default inputs, sets axis 0's FL speed, starts a 100 ms status timer and
' wires the radio-button pairs. BtnLine_Click writes the speed, both end points and the operation
' mode, starts both axes, and then disables itself; the timer enables it again once it sees a
' run-end or error-stop bit. Every hcp530 call is treated as successful only when it returns 0:
' other codes are shown in hex, or skipped quietly inside the timer. Closing stops the timer,
' quick-stops and closes the device, and then opens DlgInx.
Partial Public Class DlgLin

    ''' <summary>
    ''' Each Dim x(2) array holds indices 0 to 2, but Load fills only 0 and 1 and its loop runs 0 To
    ''' 1, so element 2 stays Nothing.
    ''' </summary>
    Dim rbtnXels(2) As System.Windows.Forms.RadioButton
    Dim rbtnXalm(2) As System.Windows.Forms.RadioButton
    Dim rbtnXsvon(2) As System.Windows.Forms.RadioButton
    Dim rbtnYels(2) As System.Windows.Forms.RadioButton
    Dim rbtnYalm(2) As System.Windows.Forms.RadioButton
    Dim rbtnYsvon(2) As System.Windows.Forms.RadioButton

    Private Sub LinStsTmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinStsTmr.Tick
        Dim ErrorSts As Integer
        Dim EventSts As Integer
        Dim Pos As Integer
        Dim Spd As Integer

        Dim Sts As Short
        Dim Sub_Sts As Short

        Dim r As Integer

        'メインステータス
        r = hcp530_ReadMainSts(hDeviceID, 0, Sts)
        ' If the main status read fails, the whole tick ends here, so sub-status colours,
        ' positions and speed keep their previous values until the next tick.
        If r <> 0 Then Exit Sub
        ' This block runs when bit &H10 or &H20 of axis 0's main status is set. For example, Sts =
        ' &H20 skips the error branch, reads the event status and still enables BtnLine.
        If (Sts And &H30) <> 0 Then           '運転中-------------------------------------------
            If (Sts And &H10) <> 0 Then       'ステータス：異常停止
                LblXint.Text = "エラー終了"
                'ERRステータスX軸
                r = hcp530_ReadErrorSts(hDeviceID, 0, ErrorSts)
                ' The bits are tested in the order 32, 64, 128, and each match overwrites the
                ' label, so the highest set bit wins. For example, ErrorSts = 160 (32+128) shows
                ' the XSVALM message. If the read fails, the label keeps its old text.
                If r = 0 Then
                    If (ErrorSts And 32) <> 0 Then LblXerr.Text = "+XELS入力ONによる停止"
                    If (ErrorSts And 64) <> 0 Then LblXerr.Text = "-XELS入力ONによる停止"
                    If (ErrorSts And 128) <> 0 Then LblXerr.Text = "XSVALM入力ONによる停止"
                End If
                'ERRステータスY軸
                r = hcp530_ReadErrorSts(hDeviceID, 1, ErrorSts)
                If r = 0 Then
                    If (ErrorSts And 32) <> 0 Then LblYerr.Text = "+YELS入力ONによる停止"
                    If (ErrorSts And 64) <> 0 Then LblYerr.Text = "-YELS入力ONによる停止"
                    If (ErrorSts And 128) <> 0 Then LblYerr.Text = "YSVALM入力ONによる停止"
                End If
            End If
            'イベントステータス
            If (Sts And &H20) <> 0 Then       'ステータス:運転終了
                r = hcp530_ReadEventSts(hDeviceID, 0, EventSts)
                If r = 0 Then
                    ' Only bit &H1 of axis 0's event status writes the normal-stop text; otherwise
                    ' LblXint keeps whatever was there before.
                    If (EventSts And &H1) <> 0 Then LblXint.Text = "正常停止"
                End If
                r = hcp530_ReadEventSts(hDeviceID, 1, EventSts)
            End If
            ' This undoes the disable in BtnLine_Click, and it repeats on every tick while either
            ' status bit stays set.
            BtnLine.Enabled = True            '運転指令ボタン押下可能
            '--------------------------------------------------------------------------------
        End If
        'サブステータス
        r = hcp530_ReadSubSts(hDeviceID, 0, Sub_Sts)
        If r = 0 Then
            ' Each bit picks either its colour or white, so every tick fully repaints the lamps
            ' and no colour stays latched after a bit clears.
            If (Sub_Sts And &H1) <> 0 Then LblXsvon.BackColor = System.Drawing.Color.Lime Else LblXsvon.BackColor = System.Drawing.Color.White
            If (Sub_Sts And &H800) <> 0 Then LblXalm.BackColor = System.Drawing.Color.Red Else LblXalm.BackColor = System.Drawing.Color.White
            If (Sub_Sts And &H1000) <> 0 Then LblXpel.BackColor = System.Drawing.Color.Red Else LblXpel.BackColor = System.Drawing.Color.White
            If (Sub_Sts And &H2000) <> 0 Then LblXmel.BackColor = System.Drawing.Color.Red Else LblXmel.BackColor = System.Drawing.Color.White
        End If
        r = hcp530_ReadSubSts(hDeviceID, 1, Sub_Sts)
        If r = 0 Then
            If (Sub_Sts And &H1) <> 0 Then LblYsvon.BackColor = System.Drawing.Color.Lime Else LblYsvon.BackColor = System.Drawing.Color.White
            If (Sub_Sts And &H800) <> 0 Then LblYalm.BackColor = System.Drawing.Color.Red Else LblYalm.BackColor = System.Drawing.Color.White
            If (Sub_Sts And &H1000) <> 0 Then LblYpel.BackColor = System.Drawing.Color.Red Else LblYpel.BackColor = System.Drawing.Color.White
            If (Sub_Sts And &H2000) <> 0 Then LblYmel.BackColor = System.Drawing.Color.Red Else LblYmel.BackColor = System.Drawing.Color.White
        End If
        '現在位置X軸
        r = hcp530_ReadCtr(hDeviceID, 0, 1, Pos)
        ' The third argument is 1 for both axes. The Integer reaches Text through implicit
        ' conversion.
        If r = 0 Then LblXpos.Text = Pos
        '現在位置Y軸
        r = hcp530_ReadCtr(hDeviceID, 1, 1, Pos)
        If r = 0 Then LblYpos.Text = Pos
        '現在速度X軸
        r = hcp530_ReadSpd(hDeviceID, 0, Spd)
        ' Only axis 0's speed is read and shown.
        If r = 0 Then LblXspd.Text = Spd
    End Sub

    Private Sub DlgLin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim r As Integer

        ' The index-0 buttons are checked here, before Click handlers are attached further down.
        OptXels0.Checked = True
        OptXalm0.Checked = True
        OptXsvon0.Checked = True
        OptYels0.Checked = True
        OptYalm0.Checked = True
        OptYsvon0.Checked = True
        TxtXdstnc.Text = "10000"
        ' MaxLength caps typed input at 8 digits (at most 99,999,999), which keeps CInt in
        ' BtnLine_Click inside the Integer range.
        TxtXdstnc.MaxLength = 8
        TxtYdstnc.Text = "5000"
        TxtYdstnc.MaxLength = 8
        TxtFH.Text = "4000"
        TxtFH.MaxLength = 5

        r = hcp530_SetFLSpd(hDeviceID, 0, 400)
        ' On failure Load exits before the timer is enabled and before the arrays and Click
        ' handlers are wired, so the form shows no live status.
        If r <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If

        'ステータスチェック開始
        LinStsTmr.Enabled = True
        LinStsTmr.Interval = 100

        rbtnXels(0) = OptXels0
        rbtnXels(1) = OptXels1
        rbtnXalm(0) = OptXalm0
        rbtnXalm(1) = OptXalm1
        rbtnXsvon(0) = OptXsvon0
        rbtnXsvon(1) = OptXsvon1
        rbtnYels(0) = OptYels0
        rbtnYels(1) = OptYels1
        rbtnYalm(0) = OptYalm0
        rbtnYalm(1) = OptYalm1
        rbtnYsvon(0) = OptYsvon0
        rbtnYsvon(1) = OptYsvon1

        ' Both buttons of each pair share one handler, which reads the clicked button's TabIndex
        ' as its mode.
        For i As Integer = 0 To 1
            AddHandler rbtnXels(i).Click, AddressOf OptXels_CheckedChanged
            AddHandler rbtnXalm(i).Click, AddressOf OptXalm_CheckedChanged
            AddHandler rbtnXsvon(i).Click, AddressOf OptXsvon_CheckedChanged
            AddHandler rbtnYels(i).Click, AddressOf OptYels_CheckedChanged
            AddHandler rbtnYalm(i).Click, AddressOf OptYalm_CheckedChanged
            AddHandler rbtnYsvon(i).Click, AddressOf OptYsvon_CheckedChanged
        Next


    End Sub

    Private Sub DlgLin_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancel = 0 converts to False, so closing always proceeds.
        e.Cancel = 0
    End Sub

    Private Sub DlgLin_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim frm As New DlgInx
        ' The timer is stopped first so that no tick queries the device after DevClose.
        LinStsTmr.Enabled = False
        Call hcp530_QuickStop(hDeviceID, &HF)
        Call hcp530_DevClose(hDeviceID)
        frm.Show()
    End Sub

    Private Sub BtnLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLine.Click
        Dim Xpo As Integer
        Dim Ypo As Integer
        Dim Spd As Integer
        Dim r As Integer
        Try
            ' CInt throws on empty or out-of-range text, for example an emptied box. Both end
            ' points share one message, and nothing is sent to the device.
            Xpo = CInt(TxtXdstnc.Text)
            Ypo = CInt(TxtYdstnc.Text)
        Catch
            MessageBox.Show("終点位置が設定範囲外です．")
            Exit Sub
        End Try
        Try
            Spd = CInt(TxtFH.Text)
        Catch
            MessageBox.Show("動作速度が設定範囲外です．")
            Exit Sub
        End Try
        '動作速度セット
        r = hcp530_WritFHSpd(hDeviceID, 0, Spd)
        If r <> 0 Then
            MessageBox.Show("動作速度設定範囲外です." & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If
        '終点位置指定
        r = hcp530_WritLine(hDeviceID, 0, Xpo)
        If r = 0 Then
            r = hcp530_WritLine(hDeviceID, 1, Ypo)
        End If
        '動作パターン
        If r = 0 Then
            r = hcp530_WritOpeMode(hDeviceID, 0, 97)
        End If
        If r = 0 Then
            r = hcp530_WritOpeMode(hDeviceID, 1, 97)
        End If
        '運転指令
        If r = 0 Then
            ' The button is locked and the result labels are cleared only when the start returns
            ' 0. The same axis argument 3 is used by BtnStp_Click's DecStop.
            r = hcp530_AccStart(hDeviceID, 3)
            If r = 0 Then
                BtnLine.Enabled = False 'ボタンロック
                LblXerr.Text = ""
                LblYerr.Text = ""
                LblXint.Text = ""
            End If
        End If

        If r <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If

    End Sub

    Private Sub BtnStp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStp.Click
        Dim r As Integer
        ' This does not enable BtnLine; the status timer does that once the stop shows up in the
        ' main status.
        r = hcp530_DecStop(hDeviceID, 3)
        If r <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If
    End Sub

    Private Sub OptXels_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptXels.CheckedChanged
        Dim r As Integer
        Dim mode As Short

        ' sender is late-bound. The clicked button's designer TabIndex becomes the mode passed to
        ' SetEls for axis 0, while OptYels passes axis 1.
        mode = sender.TabIndex

        r = hcp530_SetEls(hDeviceID, 0, mode, 0)
        If r <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If
    End Sub

    Private Sub OptYels_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptYels.CheckedChanged
        Dim r As Integer
        Dim mode As Short

        mode = sender.TabIndex

        r = hcp530_SetEls(hDeviceID, 1, mode, 0)
        If r <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the ELS handlers: TabIndex is the mode, here sent to SetSvAlm.
    ''' </summary>
    Private Sub OptXalm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptXalm.CheckedChanged
        Dim r As Integer
        Dim mode As Short

        mode = sender.TabIndex

        r = hcp530_SetSvAlm(hDeviceID, 0, mode, 0)
        If r <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If
    End Sub

    Private Sub OptYalm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptYalm.CheckedChanged
        Dim r As Integer
        Dim mode As Short

        mode = sender.TabIndex

        r = hcp530_SetSvAlm(hDeviceID, 1, mode, 0)
        If r <> 0 Then
            MessageBox.Show("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r))
            Exit Sub
        End If
    End Sub

    Private Sub OptXsvon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptXsvon.CheckedChanged
        Dim r As Integer
        Dim mode As Short

        mode = sender.TabIndex

        ' A nonzero TabIndex switches servo on and zero switches it off. X passes 1 here and Y
        ' passes 2, unlike the 0/1 axis values used elsewhere.
        If (mode <> 0) Then
            r = hcp530_SvOn(hDeviceID, 1)
        Else
            r = hcp530_SvOff(hDeviceID, 1)
        End If
        If (r <> 0) Then
            MsgBox("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r), MsgBoxStyle.OKOnly, "")
            Exit Sub
        End If

    End Sub

    Private Sub OptYsvon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptYsvon.CheckedChanged
        Dim r As Integer
        Dim mode As Short

        mode = sender.TabIndex

        If (mode <> 0) Then
            r = hcp530_SvOn(hDeviceID, 2)
        Else
            r = hcp530_SvOff(hDeviceID, 2)
        End If
        If (r <> 0) Then
            MsgBox("エラーが発生しました!" & vbCrLf & "戻り値：" & Hex(r), MsgBoxStyle.OKOnly, "")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' This handler rewrites the box so that it holds only a number, and then restores the caret.
    ''' </summary>
    Private Sub TxtFH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFH.TextChanged
        Dim inxn As Short
        Dim length As Short
        Dim strsub As String
        Dim strout As String
        ' Tail counts the characters after the caret, so the caret can be placed at the same
        ' distance from the end after the text is rewritten.
        Dim Tail As Integer = Len(TxtFH.Text) - TxtFH.SelectionStart   'カーソルから末尾までの文字数
        If (IsNumeric(TxtFH.Text)) Then              '数値の場合
            ' Text that is already numeric is normalised by Val; for example, "0045" becomes "45".
            TxtFH.Text = Val(TxtFH.Text)
        Else                                            '数値以外が入力された場合
            ' Non-numeric text keeps only its digit characters. For example, "12a3" with the caret
            ' after "a" gives Tail = 1, becomes "123", and the caret lands at 3-1 = 2, before "3".
            ' An emptied box becomes "0".
            length = CShort(Len(TxtFH.Text))
            For inxn = 1 To length
                strsub = Mid$(TxtFH.Text, inxn, 1)
                If (Not IsNumeric(strsub)) Then    '数値かを調べる
                    strsub = ""                    '数値でなければ、""で置き換え
                End If
                strout = strout + strsub
            Next
            TxtFH.Text = Val(strout)
        End If
        ' 書き換えた後もカーソルを末尾から同じ位置に置く
        TxtFH.SelectionStart = Math.Max(0, Len(TxtFH.Text) - Tail)
    End Sub

    ''' <summary>
    ''' Same filtering and caret logic as TxtFH_TextChanged, applied to the X end point.
    ''' </summary>
    Private Sub TxtXdstnc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtXdstnc.TextChanged
        Dim inxn As Short
        Dim length As Short
        Dim strsub As String
        Dim strout As String
        Dim Tail As Integer = Len(TxtXdstnc.Text) - TxtXdstnc.SelectionStart   'カーソルから末尾までの文字数
        If (IsNumeric(TxtXdstnc.Text)) Then              '数値の場合
            TxtXdstnc.Text = Val(TxtXdstnc.Text)
        Else                                            '数値以外が入力された場合
            length = CShort(Len(TxtXdstnc.Text))
            For inxn = 1 To length
                strsub = Mid$(TxtXdstnc.Text, inxn, 1)
                If (Not IsNumeric(strsub)) Then    '数値かを調べる
                    strsub = ""                    '数値でなければ、""で置き換え
                End If
                strout = strout + strsub
            Next
            TxtXdstnc.Text = Val(strout)
        End If
        ' 書き換えた後もカーソルを末尾から同じ位置に置く
        TxtXdstnc.SelectionStart = Math.Max(0, Len(TxtXdstnc.Text) - Tail)
    End Sub

    ''' <summary>
    ''' Same filtering and caret logic as TxtFH_TextChanged, applied to the Y end point; here the
    ''' loop counters are Integer rather than Short.
    ''' </summary>
    Private Sub TxtYdstnc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtYdstnc.TextChanged
        Dim inxn As Integer
        Dim length As Integer
        Dim strsub As String
        Dim strout As String
        Dim Tail As Integer = Len(TxtYdstnc.Text) - TxtYdstnc.SelectionStart   'カーソルから末尾までの文字数
        If (IsNumeric(TxtYdstnc.Text)) Then              '数値の場合
            TxtYdstnc.Text = Val(TxtYdstnc.Text)
        Else                                            '数値以外が入力された場合
            length = Len(TxtYdstnc.Text)
            For inxn = 1 To length
                strsub = Mid$(TxtYdstnc.Text, inxn, 1)
                If (Not IsNumeric(strsub)) Then    '数値かを調べる
                    strsub = ""                    '数値でなければ、""で置き換え
                End If
                strout = strout + strsub
            Next
            TxtYdstnc.Text = Val(strout)
        End If
        ' 書き換えた後もカーソルを末尾から同じ位置に置く
        TxtYdstnc.SelectionStart = Math.Max(0, Len(TxtYdstnc.Text) - Tail)
    End Sub

End Class
