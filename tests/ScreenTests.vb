'=======================================================
' 画面のテスト（メニュー、DlgDev、DlgOrg、DlgPos、DlgLin）
'=======================================================
Public Class ScreenTests
    Inherits BoardTest

    ''' <summary>
    ''' Counter 1 is register 35, the counter the simulated board moves and treats as 0 at the
    ''' origin.
    ''' </summary>
    Private Shared Function Ctr(ByVal axis As Short) As Integer
        Dim v As Integer
        Assert.Equal(0, hcp530_ReadCtr(hDeviceID, axis, 1, v))
        Return v
    End Function

    '-------------------------------------------------------------
    '   メニュー
    '-------------------------------------------------------------
    <Fact>
    Public Sub MenuOpensEachScreenAndClosingItBringsTheMenuBack()
        ' Each pass clicks one menu button and checks the screen it opens. It then closes that
        ' screen and takes the new menu for the next pass.
        Dim m As New DlgInx
        Dim sts As Short
        For Each b As String In {"BtnDev", "BtnOrg", "BtnPos", "BtnLin"}
            Dim menuBack As Boolean
            m.Show()
            ' PerformClick runs the handler before returning, so the menu is already disposed and
            ' the new screen is OpenForms(0).
            CType(m.Controls(b), Button).PerformClick()
            Assert.True(m.IsDisposed)
            Dim f As Form = Application.OpenForms(0)
            ' Ｘ軸の画面は IniDev でボードを開いてから開く
            Assert.Equal(b = "BtnDev", hcp530_ReadMainSts(hDeviceID, 0, sts) <> 0)
            ' 画面のウィンドウが消える時には、もう次のメニューが開いている
            AddHandler f.HandleDestroyed, Sub() menuBack = Application.OpenForms.OfType(Of DlgInx).Any()
            f.Close()
            Assert.True(menuBack)
            ' Closing the screen also closed the handle, so reading through hDeviceID fails again.
            Assert.NotEqual(0, hcp530_ReadMainSts(hDeviceID, 0, sts))
            m = Application.OpenForms.OfType(Of DlgInx).Single()
        Next
        ' The end button opens nothing, so no form is left.
        m.BtnEnd.PerformClick()
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact>
    Public Sub IniDevOpensTheBoardWithIdZero()
        Dim sts As Short
        ' The ID-0 board is listed second, so IniDev must find it by ID. Its dwNumber is 1, and
        ' +ELS set only on that board shows as sub status bit &H1000.
        Boards.Clear()
        Boards.Add(New SimBoard(3))
        Boards.Add(New SimBoard(0))
        Boards(1).Axes(0).PlusEls = True
        Assert.Equal(0, IniDev())
        Assert.Equal(1, gHpcDevInfo2.dwNumber)
        Assert.Equal(0, hcp530_ReadSubSts(hDeviceID, 0, sts))
        Assert.Equal(&H1000, sts And &H1000)
    End Sub

    '-------------------------------------------------------------
    '   DlgDev
    '-------------------------------------------------------------
    <Fact>
    Public Sub DevDialogListsPicksOpensAndClosesBoards()
        ' Together with BoardTest's ID-0 board, the list shows IDs 0 and 3 in order.
        Boards.Add(New SimBoard(3))
        Dim d As New DlgDev
        d.Show()
        d.BtnDevInf.PerformClick()
        Assert.Equal({0, 3}, d.CmbID.Items.Cast(Of Integer)())

        ' Index 1 opens the ID-3 board. The handle appears as eight hex digits, the device label
        ' shows index 1 and ID 3, and the information button is disabled while the board is open.
        d.CmbID.SelectedIndex = 1
        d.BtnDevOpn.PerformClick()
        Assert.Equal("デバイスハンドル：" & Hex(hDeviceID).PadLeft(8, "0"c) & "h", d.LblHndl.Text)
        Assert.Contains("管理番号：        1", d.LblDev.Text)
        Assert.EndsWith("ボードID：        3", d.LblDev.Text)
        Assert.False(d.BtnDevInf.Enabled)

        ' Closing clears the handle label and re-enables the choice controls. A second close of
        ' that handle then fails.
        d.BtnDevCls.PerformClick()
        Assert.Equal("", d.LblHndl.Text)
        Assert.True(d.BtnDevInf.Enabled And d.CmbID.Enabled)
        Assert.NotEqual(0, hcp530_DevClose(hDeviceID))

        ' オープンに失敗したらメッセージだけで、ハンドルも情報も出さない
        Boards(1).BoardCode = &H1234
        ' DevOpen refuses code &H1234 with 512, so the open button shows a modal message that
        ' Dismiss closes.
        d.BtnDevInf.PerformClick()
        d.CmbID.SelectedIndex = 1
        Assert.True(Dismiss(AddressOf d.BtnDevOpn.PerformClick))
        Assert.Equal("", d.LblHndl.Text & d.LblDev.Text)
        Assert.False(d.BtnDevCls.Enabled)
    End Sub

    <Fact>
    Public Sub ClosingDevDialogStopsAxesClosesDeviceAndShowsMenu()
        Dim d As New DlgDev
        Dim h As Integer
        Dim sts As Short
        d.Show()
        d.BtnDevInf.PerformClick()
        d.BtnDevOpn.PerformClick()
        h = hDeviceID
        Assert.Equal(0, hcp530_WritOpeMode(h, 0, 0))
        Assert.Equal(0, hcp530_AccStart(h, 1))

        ' Closing the dialog closes its handle and brings the menu back. Reopening reaches the
        ' same SimBoard, whose axis 0 then shows the end bit &H20, so the running axis was
        ' stopped.
        d.Close()
        Assert.NotEqual(0, hcp530_DevClose(h))
        Assert.Single(Application.OpenForms.OfType(Of DlgInx))
        Assert.Equal(0, IniDev())
        Assert.Equal(0, hcp530_ReadMainSts(hDeviceID, 0, sts))
        Assert.Equal(&H20, sts And &H20)
    End Sub

    '-------------------------------------------------------------
    '   DlgOrg
    '-------------------------------------------------------------
    <Fact>
    Public Sub HomingButtonsSetModeAndReturnAxisToOrigin()
        Dim f As DlgOrg = Open(Of DlgOrg)()
        ' Counter 1 starts at 400, so homing has 400 pulses to go toward 0; at FH 4000 that takes
        ' about 0.1 s.
        Assert.Equal(0, hcp530_WritCtr(hDeviceID, 0, 400, 1))
        f.TxtFH.Text = "4000"
        f.BtnOrg0.PerformClick()
        Assert.False(f.BtnOrg0.Enabled)
        ' Mode &H18 is inside the simulated homing range &H10-&H1F. The low nibble of register 30
        ' is 1, 2 and 6 for the three buttons, and only BtnOrg2 sets bit 8 of register 28.
        Assert.Equal(&H18, Reg(0, 7) And &H7F)
        Assert.Equal(4000, Reg(0, 2))
        Assert.Equal(1, Reg(0, 30) And &HF)
        Assert.Equal(0, Reg(0, 28) And 8)
        Assert.True(Pump(Function() f.LblXint.Text = "正常停止" And f.BtnOrg0.Enabled))
        ' At counter 0 the simulated board sets sub status bit &H4000, shown as the lime origin
        ' lamp.
        Assert.Equal("0", f.LblXpos.Text)
        Assert.Equal(Color.Lime, f.LblXols.BackColor)

        ' The counter is already 0, so the axis has no pulses left and ends on its first update.
        ' That is why BtnOrg2 returns almost at once.
        f.BtnOrg1.PerformClick()
        Assert.Equal(2, Reg(0, 30) And &HF)
        Assert.True(Pump(Function() f.BtnOrg2.Enabled))
        f.BtnOrg2.PerformClick()
        Assert.Equal(6, Reg(0, 30) And &HF)
        Assert.Equal(8, Reg(0, 28) And 8)
    End Sub

    <Fact>
    Public Sub HomingStatusShowsEndCauseAndLamps()
        Dim f As DlgOrg = Open(Of DlgOrg)()
        ' －側から＋方向へ原点復帰中に +ELS
        Assert.Equal(0, hcp530_WritCtr(hDeviceID, 0, -400, 1))
        Boards(0).Axes(0).PlusEls = True
        f.BtnOrg0.PerformClick()
        Assert.True(Pump(Function() f.LblXint.Text = "エラー終了"))
        Assert.Equal("+XELS入力ONによる停止", f.LblXerr.Text)
        Assert.Equal(Color.Red, f.LblXpel.BackColor)
        Assert.Equal(Color.White, f.LblXols.BackColor)

        ' The alarm is checked before the limit inputs, so with +ELS still on, this run ends with
        ' cause &H80.
        Boards(0).Axes(0).Alarm = True
        f.BtnOrg0.PerformClick()
        Assert.True(Pump(Function() f.LblXerr.Text = "XSVALM入力ONによる停止"))
        Assert.Equal(Color.Red, f.LblXalm.BackColor)
    End Sub

    <Fact>
    Public Sub HomingOptionButtonsWriteTheirSettings()
        Dim f As DlgOrg = Open(Of DlgOrg)()
        ' Within mask &H380, the OLS option adds &H80 and the alarm option &H200. The alarm option
        ' is not switched back, so only &H200 remains later.
        f.OptXels1.PerformClick()
        f.OptXalm1.PerformClick()
        f.OptXols1.PerformClick()
        f.OptXsvon1.PerformClick()
        Assert.Equal(1, Port(CP53_ELS_PORT) And 1)
        Assert.Equal(&H280, Reg(0, 28) And &H380)
        Assert.True(Pump(Function() f.LblXsvon.BackColor = Color.Lime))

        f.OptXels0.PerformClick()
        f.OptXols0.PerformClick()
        f.OptXsvon0.PerformClick()
        Assert.Equal(0, Port(CP53_ELS_PORT) And 1)
        Assert.Equal(&H200, Reg(0, 28) And &H380)
        Assert.True(Pump(Function() f.LblXsvon.BackColor = Color.White))
    End Sub

    <Fact>
    Public Sub HomingStopCutsTheMoveShort()
        Dim f As DlgOrg = Open(Of DlgOrg)()
        ' A 20000-pulse return is still running after 400 pulses. After the stop, the counter must
        ' rest strictly between the origin and the start.
        Assert.Equal(0, hcp530_WritCtr(hDeviceID, 0, 20000, 1))
        f.BtnOrg0.PerformClick()
        Assert.True(Pump(Function() Ctr(0) < 19600))
        f.BtnStp.PerformClick()
        Assert.True(Pump(Function() f.BtnOrg0.Enabled))
        Assert.InRange(Ctr(0), 1, 19599)
    End Sub

    <Fact>
    Public Sub SpeedTextKeepsDigitsAndBoardRejectsOutOfRange()
        Dim f As DlgOrg = Open(Of DlgOrg)()
        f.TxtFH.Text = "12a3"
        Assert.Equal("123", f.TxtFH.Text)
        f.TxtFH.Text = ""
        Assert.Equal("0", f.TxtFH.Text)
        ' 続けて打った数字は残った 0 の後ろに入る
        f.TxtFH.SelectedText = "5"
        Assert.Equal("5", f.TxtFH.Text)
        ' The board accepts FH only from 1 to 65535, whatever the text box allows.
        Assert.Equal(256, hcp530_WritFHSpd(hDeviceID, 0, 0))
        Assert.Equal(256, hcp530_WritFHSpd(hDeviceID, 0, 65536))
        Assert.Equal(0, hcp530_WritFHSpd(hDeviceID, 0, 65535))
    End Sub

    '-------------------------------------------------------------
    '   DlgPos
    '-------------------------------------------------------------
    <Fact>
    Public Sub PositioningMovesByDistanceAndCounterResets()
        Dim f As DlgPos = Open(Of DlgPos)()
        f.TxtXdstnc.Text = "400"
        f.BtnAPos.PerformClick()
        ' Mode 65 is &H41, inside the simulated positioning range &H40-&H4F, so the axis moves by
        ' register 0.
        Assert.Equal(65, Reg(0, 7) And &H7F)
        Assert.True(Pump(Function() f.LblXint.Text = "正常停止" And f.BtnAPos.Enabled))
        Assert.Equal("400", f.LblXpos.Text)

        ' With BtnCPos, a move of -100 takes 400 to 300.
        f.TxtXdstnc.Text = "-100"
        f.BtnCPos.PerformClick()
        Assert.True(Pump(Function() f.LblXpos.Text = "300" And f.BtnCPos.Enabled))

        f.BtnCtrRst.PerformClick()
        Assert.True(Pump(Function() f.LblXpos.Text = "0"))
    End Sub

    <Fact>
    Public Sub PositioningStopEndsBothKindsOfMove()
        Dim f As DlgPos = Open(Of DlgPos)()
        f.TxtXdstnc.Text = "20000"
        For Each b As Button In {f.BtnAPos, f.BtnCPos}
            ' start is read again before each button, so the second move is measured from where
            ' the first stop left the axis.
            Dim start As Integer = Ctr(0)
            b.PerformClick()
            Assert.True(Pump(Function() Ctr(0) > start + 400))
            f.BtnStp.PerformClick()
            Assert.True(Pump(Function() b.Enabled And f.LblXint.Text = "正常停止"))
            Assert.InRange(Ctr(0), start + 1, start + 19999)
        Next
    End Sub

    <Fact>
    Public Sub PositioningStatusOptionsAndDistanceText()
        Dim f As DlgPos = Open(Of DlgPos)()
        f.TxtXdstnc.Text = "1x2"
        Assert.Equal("12", f.TxtXdstnc.Text)
        ' Only the axis-0 bits are checked: bit 0 of the ELS port and &H200 of register 28.
        f.OptXels1.PerformClick()
        f.OptXalm1.PerformClick()
        f.OptXsvon1.PerformClick()
        Assert.Equal(1, Port(CP53_ELS_PORT) And 1)
        Assert.Equal(&H200, Reg(0, 28) And &H200)
        Assert.True(Pump(Function() f.LblXsvon.BackColor = Color.Lime))

        ' Direction -1 with -ELS on ends the move at once with error bit &H40.
        Boards(0).Axes(0).MinusEls = True
        f.TxtXdstnc.Text = "-400"
        f.BtnAPos.PerformClick()
        Assert.True(Pump(Function() f.LblXerr.Text = "-XELS入力ONによる停止"))
        Assert.Equal("エラー終了", f.LblXint.Text)
        Assert.Equal(Color.Red, f.LblXmel.BackColor)
    End Sub

    '-------------------------------------------------------------
    '   DlgLin
    '-------------------------------------------------------------
    <Fact>
    Public Sub LinearInterpolationMovesBothAxesTogether()
        Dim f As DlgLin = Open(Of DlgLin)()
        f.TxtXdstnc.Text = "400"
        f.TxtYdstnc.Text = "200"
        f.BtnLine.PerformClick()
        ' Mode 97 (&H61) groups both axes. Each gets FH times its share of the longest move,
        ' 400/400 for X and 200/400 for Y, so they finish together.
        Assert.Equal(97, Reg(0, 7) And &H7F)
        Assert.Equal(97, Reg(1, 7) And &H7F)
        Assert.True(Pump(Function() f.LblXint.Text = "正常停止" And f.BtnLine.Enabled))
        Assert.Equal("400", f.LblXpos.Text)
        Assert.Equal("200", f.LblYpos.Text)
    End Sub

    <Fact>
    Public Sub LinearStopHaltsBothAxes()
        Dim f As DlgLin = Open(Of DlgLin)()
        f.TxtXdstnc.Text = "20000"
        f.TxtYdstnc.Text = "10000"
        f.BtnLine.PerformClick()
        Assert.True(Pump(Function() Ctr(0) > 400))
        f.BtnStp.PerformClick()
        Assert.True(Pump(Function() f.BtnLine.Enabled))
        Assert.InRange(Ctr(0), 401, 19999)
        ' Y runs at half X's speed, so twice Y should equal X. The ±2 allows for the partial pulse
        ' each axis still holds when stopped.
        Assert.InRange(Ctr(1) * 2 - Ctr(0), -2, 2)
    End Sub

    <Fact>
    Public Sub LinearYStatusAndOptions()
        Dim f As DlgLin = Open(Of DlgLin)()
        ' The Y options act only on axis 1: ELS port bit 1 (2 under mask 3), &H200 in axis 1's
        ' register 28 with axis 0's clear, and only Y's servo lamp.
        f.OptYels1.PerformClick()
        f.OptYalm1.PerformClick()
        f.OptYsvon1.PerformClick()
        Assert.Equal(2, Port(CP53_ELS_PORT) And 3)
        Assert.Equal(&H200, Reg(1, 28) And &H200)
        Assert.Equal(0, Reg(0, 28) And &H200)
        Assert.True(Pump(Function() f.LblYsvon.BackColor = Color.Lime))
        Assert.Equal(Color.White, f.LblXsvon.BackColor)

        ' The test expects error end on X too. On the simulated board, an error stop of one
        ' grouped axis ends the others that are still moving as errors.
        Boards(0).Axes(1).MinusEls = True
        f.TxtYdstnc.Text = "-200"
        f.BtnLine.PerformClick()
        Assert.True(Pump(Function() f.LblYerr.Text = "-YELS入力ONによる停止"))
        Assert.Equal("エラー終了", f.LblXint.Text)
        Assert.Equal(Color.Red, f.LblYmel.BackColor)
    End Sub

End Class
