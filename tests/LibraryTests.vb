'=======================================================
' cp530l1a.vb のテスト（模擬ボードを開いて呼ぶ）
'=======================================================
Public Class LibraryTests
    Inherits BoardTest

    Private ReadOnly h As Integer

    ''' <summary>
    ''' Runs after BoardTest has reset Boards, so GetDevInfo sees only the ID-0 board and DevOpen
    ''' leaves the new handle in hDeviceID.
    ''' </summary>
    Public Sub New()
        Dim cnt As Integer
        Assert.Equal(0, hcp530_GetDevInfo(cnt, gHpcDevInfo(0)))
        Assert.Equal(0, hcp530_DevOpen(hDeviceID, gHpcDevInfo(0)))
        h = hDeviceID
    End Sub

    ''' <summary>
    ''' The simulated board sets register 53 to the start speed and zeroes it when the axis ends, so
    ''' a nonzero ReadSpd means the axis is still moving.
    ''' </summary>
    Private Shared Function Moving(ByVal axis As Short) As Boolean
        Dim spd As Integer
        Assert.Equal(0, hcp530_ReadSpd(hDeviceID, axis, spd))
        Return spd <> 0
    End Function

    Private Shared Function MainSts(ByVal axis As Short) As Short
        Dim sts As Short
        Assert.Equal(0, hcp530_ReadMainSts(hDeviceID, axis, sts))
        Return sts
    End Function

    ' 軸 axes（マスク）を連続動作で動かす
    Private Sub RunAxes(ByVal axes As Short)
        For i As Short = 0 To 7
            If (axes And (1 << i)) <> 0 Then Assert.Equal(0, hcp530_WritOpeMode(h, i, 0))
        Next
        Assert.Equal(0, hcp530_AccStart(h, axes))
    End Sub

    '-------------------------------------------------------------
    '   デバイス
    '-------------------------------------------------------------
    <Fact>
    Public Sub GetDevInfoAcceptsOneToFifteenBoards()
        Dim cnt As Integer
        Boards.Clear()
        ' Zero boards is rejected with 256, 1 to 15 boards are accepted, and a 16th board is
        ' rejected again.
        Assert.Equal(256, hcp530_GetDevInfo(cnt, gHpcDevInfo(0)))
        For i As Integer = 1 To 15
            Boards.Add(New SimBoard(i))
        Next
        Assert.Equal(0, hcp530_GetDevInfo(cnt, gHpcDevInfo(0)))
        Assert.Equal(15, cnt)
        ' Entry i gets Boards(i).BoardID, so entry 14 holds the 15th board, whose ID is 15.
        Assert.Equal(15, gHpcDevInfo(14).dwBoardID)
        Boards.Add(New SimBoard(16))
        Assert.Equal(256, hcp530_GetDevInfo(cnt, gHpcDevInfo(0)))
    End Sub

    <Fact>
    Public Sub DevOpenSetsUpBothBoardCodesAndRejectsOthers()
        ' These are the values DevOpen writes for the default code &H578A. FH (register 2) of axis
        ' 7 shows the set-up reaches the last axis, and axis 0's register 28 is the ENV1 used
        ' later.
        Assert.Equal(&HFF, Port(CP53_DLS_PORT))
        Assert.Equal(&H20FD55, Reg(7, 29))
        Assert.Equal(2000, Reg(7, 2))
        Assert.Equal(&H20434004, Reg(0, 28))
        Assert.Equal(0, hcp530_DevClose(h))
        Assert.NotEqual(0, hcp530_DevClose(h))

        ' The replacement keeps index 0 and ID 0, so the constructor's gHpcDevInfo(0) still
        ' matches it. Code &H5254 gets a different port and register 29.
        Boards(0) = New SimBoard(0) With {.BoardCode = &H5254}
        Assert.Equal(0, hcp530_DevOpen(hDeviceID, gHpcDevInfo(0)))
        Assert.Equal(0, Port(CP53_DLS_PORT))
        Assert.Equal(&H20F555, Reg(0, 29))

        Boards(0).BoardCode = &H1234
        ' DevOpen rejects code &H1234 with 512, but the board-level open had already succeeded, so
        ' the handle it left still closes with 0.
        Assert.Equal(512, hcp530_DevOpen(hDeviceID, gHpcDevInfo(0)))
        Assert.Equal(0, hcp530_DevClose(hDeviceID))
    End Sub

    '-------------------------------------------------------------
    '   軸設定
    '-------------------------------------------------------------
    <Fact>
    Public Sub EnvironmentSettersWriteTheirBitsAndKeepTheOthers()
        Const ENV1 As Integer = &H20434004
        ' Axis 8 is out of range. For axis 3, bit 3 (8) is set both in the ELS port and in
        ' register 28, on top of ENV1.
        Assert.Equal(256, hcp530_SetEls(h, 8, 1, 0))
        Assert.Equal(0, hcp530_SetEls(h, 3, 1, 1))
        Assert.Equal(8, Port(CP53_ELS_PORT))
        Assert.Equal(ENV1 Or &H8, Reg(3, 28))
        Assert.Equal(0, hcp530_SetEls(h, 3, 0, 0))
        Assert.Equal(0, Port(CP53_ELS_PORT))
        ' Each setter adds only its own bits to ENV1: &H80, &H300, and &H400. For SetSvCtrCl, a
        ' setting of 4 is rejected.
        Assert.Equal(0, hcp530_SetOls(h, 0, 1))
        Assert.Equal(ENV1 Or &H80, Reg(0, 28))
        Assert.Equal(0, hcp530_SetSvAlm(h, 1, 1, 1))
        Assert.Equal(ENV1 Or &H300, Reg(1, 28))
        Assert.Equal(256, hcp530_SetSvCtrCl(h, 2, 4))
        Assert.Equal(0, hcp530_SetSvCtrCl(h, 2, 2))
        Assert.Equal(ENV1 Or &H400, Reg(2, 28))
        ' The setting 4 is rejected. Settings 0 to 3 replace only the low three bits of ENV1 with
        ' 4, 2, 7 and 0; for example, 2 gives (&H20434004 And Not 7) Or 7 = &H20434007.
        Assert.Equal(256, hcp530_SetCmdPulse(h, 4, 4))
        For Each c As Integer() In {New Integer() {0, 4}, New Integer() {1, 2}, New Integer() {2, 7}, New Integer() {3, 0}}
            Assert.Equal(0, hcp530_SetCmdPulse(h, 4, c(0)))
            Assert.Equal((ENV1 And Not 7) Or c(1), Reg(4, 28))
        Next
        ' At most 18 bits are allowed: &H40000 and -1 are rejected, and &H3FFFF is stored as it
        ' is.
        Assert.Equal(256, hcp530_SetEventMask(h, 0, &H40000))
        Assert.Equal(256, hcp530_SetEventMask(h, 0, -1))
        Assert.Equal(0, hcp530_SetEventMask(h, 0, &H3FFFF))
        Assert.Equal(&H3FFFF, Reg(0, 44))
    End Sub

    <Fact>
    Public Sub ModeSettersWriteTheirBitsAndKeepTheOthers()
        Const PRMD As Integer = &H8008000
        ' PRMD is register 7 as DevOpen leaves it. These two settings are only checked together,
        ' adding &H2400.
        Assert.Equal(0, hcp530_SetAccProfile(h, 0, 1))
        Assert.Equal(0, hcp530_SetAutoDec(h, 0, 1))
        Assert.Equal(PRMD Or &H2400, Reg(0, 7))
        ' Inpos 1 adds &H200 to register 7 and 0 removes it. Either way, bit &H400000 of register
        ' 28 stays clear.
        Assert.Equal(0, hcp530_SetInpos(h, 1, 1, 0))
        Assert.Equal(PRMD Or &H200, Reg(1, 7))
        Assert.Equal(0, Reg(1, 28) And &H400000)
        Assert.Equal(0, hcp530_SetInpos(h, 1, 0, 1))
        Assert.Equal(PRMD, Reg(1, 7))
        Assert.Equal(0, Reg(1, 28) And &H400000)

        ' Mode 13 is rejected. SetEz puts &H20 in bits 4-7 of register 30, and mode 9 keeps that
        ' nibble: &HF00129 has &H20 there and 9 below.
        Assert.Equal(256, hcp530_SetOrgMode(h, 0, 13))
        Assert.Equal(0, hcp530_SetEz(h, 0, 18, 1))
        Assert.Equal(&H20, Reg(0, 30) And &HF0)
        Assert.Equal(&H800000, Reg(0, 29) And &H800000)
        Assert.Equal(0, hcp530_SetOrgMode(h, 0, 9))
        Assert.Equal(&HF00129, Reg(0, 30))

        ' Equal limits are rejected. Limits of 100 and -100 go to registers 39 and 40, and
        ' clearing both flags turns register 31 from &H5858 to &H4040.
        Assert.Equal(256, hcp530_SetSls(h, 0, 100, 100, 1, 0))
        Assert.Equal(0, hcp530_SetSls(h, 0, 100, -100, 1, 1))
        Assert.Equal(&H5858, Reg(0, 31))
        Assert.Equal(100, Reg(0, 39))
        Assert.Equal(-100, Reg(0, 40))
        Assert.Equal(0, hcp530_SetSls(h, 0, 0, 0, 0, 0))
        Assert.Equal(&H4040, Reg(0, 31))

        ' For axis 2, clearing bit 2 takes the DLS port from &HFF to &HFB. The next call restores
        ' it, removes the &H100 from register 7, and moves register 28 under mask &H1000070 from
        ' &H50 to &H1000020.
        Assert.Equal(256, hcp530_SetDlsSel(h, 0, 3, 0, 0, 0))
        Assert.Equal(0, hcp530_SetDlsSel(h, 2, 0, 1, 1, 0))
        Assert.Equal(&HFB, Port(CP53_DLS_PORT))
        Assert.Equal(PRMD Or &H100, Reg(2, 7))
        Assert.Equal(&H50, Reg(2, 28) And &H1000070)
        Assert.Equal(0, hcp530_SetDlsSel(h, 2, 1, 1, 0, 1))
        Assert.Equal(&HFF, Port(CP53_DLS_PORT))
        Assert.Equal(PRMD, Reg(2, 7))
        Assert.Equal(&H1000020, Reg(2, 28) And &H1000070)
    End Sub

    '-------------------------------------------------------------
    '   速度・移動データ
    '-------------------------------------------------------------
    <Fact>
    Public Sub SpeedAndDataWritersCheckTheirRanges()
        ' Each writer is tried just outside its range and then inside it.
        Assert.Equal(256, hcp530_SetFLSpd(h, 0, 0))
        Assert.Equal(0, hcp530_SetFLSpd(h, 0, 65535))
        Assert.Equal(65535, Reg(0, 1))
        Assert.Equal(256, hcp530_SetAuxSpd(h, 0, 65536))
        Assert.Equal(0, hcp530_SetAuxSpd(h, 0, 300))
        Assert.Equal(300, Reg(0, 27))
        Assert.Equal(256, hcp530_SetAccRate(h, 0, 0))
        Assert.Equal(0, hcp530_SetAccRate(h, 0, 10))
        Assert.Equal(256, hcp530_SetDecRate(h, 0, 65536))
        Assert.Equal(0, hcp530_SetDecRate(h, 0, 20))
        Assert.Equal(256, hcp530_SetMult(h, 0, 1))
        Assert.Equal(0, hcp530_SetMult(h, 0, 2))
        Assert.Equal(0, hcp530_SetDecPoint(h, 0, 30))
        ' The accepted values land in registers 3 to 6 in call order: acceleration 10,
        ' deceleration 20, multiplier 2, point 30.
        Assert.Equal({10, 20, 2, 30}, {Reg(0, 3), Reg(0, 4), Reg(0, 5), Reg(0, 6)})

        ' Move data spans -&H8000000 to &H7FFFFFF. One past either end is rejected, and both ends
        ' are stored unchanged.
        Assert.Equal(256, hcp530_WritPos(h, 0, &H8000000))
        Assert.Equal(0, hcp530_WritPos(h, 0, -&H8000000))
        Assert.Equal(-&H8000000, Reg(0, 0))
        Assert.Equal(256, hcp530_WritLine(h, 1, -&H8000001))
        Assert.Equal(0, hcp530_WritLine(h, 1, &H7FFFFFF))
        Assert.Equal(&H7FFFFFF, Reg(1, 0))

        ' Counter 5 is rejected. The value 40000 is refused for counter 3 but written for counter
        ' 4 in register 38, since counter n sits at 34 + n.
        Assert.Equal(256, hcp530_WritCtr(h, 0, 0, 5))
        Assert.Equal(256, hcp530_WritCtr(h, 0, 40000, 3))
        Assert.Equal(0, hcp530_WritCtr(h, 0, 40000, 4))
        Assert.Equal(40000, Reg(0, 38))
    End Sub

    <Fact>
    Public Sub WritOpeModeUsesModeTableAndMode66()
        ' Mode 66 is not stored as given: register 7 gets &H41 plus an extra &H4000 over PRMD.
        ' Mode 97 stays &H61, which the simulated board groups as interpolation.
        Assert.Equal(256, hcp530_WritOpeMode(h, 0, 3))
        Assert.Equal(256, hcp530_WritOpeMode(h, 0, 128))
        Assert.Equal(0, hcp530_WritOpeMode(h, 0, 66))
        Assert.Equal(&H800C041, Reg(0, 7))
        Assert.Equal(0, hcp530_WritOpeMode(h, 0, 97))
        Assert.Equal(&H8008061, Reg(0, 7))
    End Sub

    <Fact>
    Public Sub WritCirclWritesItsAxisPair()
        ' Pairs 0, 5, 6 and 11 select axes 0-1, 2-3, 4-5 and 6-7. The first two values go to
        ' register 0 of each axis and the last two to register 8.
        Assert.Equal(256, hcp530_WritCircl(h, 12, 1, 1, 1, 1))
        Assert.Equal(256, hcp530_WritCircl(h, 0, 1, 1, 0, 0))
        For Each p As Integer() In {New Integer() {0, 0, 1}, New Integer() {5, 2, 3}, New Integer() {6, 4, 5}, New Integer() {11, 6, 7}}
            Assert.Equal(0, hcp530_WritCircl(h, p(0), p(0) + 100, p(0) + 200, p(0) + 300, 0))
            Assert.Equal({p(0) + 100, p(0) + 200, p(0) + 300, 0}, {Reg(p(1), 0), Reg(p(2), 0), Reg(p(1), 8), Reg(p(2), 8)})
        Next
    End Sub

    '-------------------------------------------------------------
    '   ステータス
    '-------------------------------------------------------------
    <Fact>
    Public Sub StatusReadersReadTheirRegisters()
        Dim v, ip As Integer
        Dim s As Short
        Assert.Equal(256, hcp530_ReadMainSts(h, 8, s))
        Assert.Equal(256, hcp530_ReadSubSts(h, -1, s))
        Assert.Equal(256, hcp530_ReadCtr(h, 0, 0, v))
        ' Register n of axis 2 holds &H10000 + n, so each result names the register read: &H10031
        ' is 49, &H10032 is 50, &H10033 is 51.
        For n As Short = 49 To 63
            Assert.Equal(0, cp530_wReg(h, 2, 128 + n, &H10000 + n))
        Next
        Assert.Equal(0, cp530_wReg(h, 0, 128 + 63, 77))
        Assert.Equal(0, hcp530_ReadExSts(h, 2, v))
        Assert.Equal(&H10031, v)
        Assert.Equal(0, hcp530_ReadErrorSts(h, 2, v))
        Assert.Equal(&H10032, v)
        Assert.Equal(0, hcp530_ReadEventSts(h, 2, v))
        Assert.Equal(&H10033, v)
        ' ReadSpd keeps only the low 16 bits, so &H10035 gives &H35. ReadIpSts reads register 63
        ' of axis 0, and counter 3 is register 37.
        Assert.Equal(0, hcp530_ReadSpd(h, 2, v))
        Assert.Equal(&H35, v)
        Assert.Equal(0, hcp530_ReadIpSts(h, ip))
        Assert.Equal(77, ip)
        Assert.Equal(0, cp530_wReg(h, 2, 128 + 37, 1234))
        Assert.Equal(0, hcp530_ReadCtr(h, 2, 3, v))
        Assert.Equal(1234, v)
    End Sub

    '-------------------------------------------------------------
    '   スタート・ストップ・サーボ
    '-------------------------------------------------------------
    <Fact>
    Public Sub StartsTakeOneNibbleAndTwoNibbleMasks()
        ' A zero mask and a mask wider than 8 bits are rejected. Masks inside one nibble or
        ' spanning both start exactly the axes whose bits are set.
        Assert.Equal(256, hcp530_AccStart(h, 0))
        Assert.Equal(256, hcp530_CnstStartFH(h, 256))
        RunAxes(&H3)
        Assert.True(Moving(0) And Moving(1) And Not Moving(2))
        RunAxes(&H30)
        Assert.True(Moving(4) And Moving(5) And Not Moving(6))
        ' On the simulated board, an axis with bit &H40000 of register 23 set waits instead of
        ' starting, so axes 2 and 7 both moving shows the mixed mask reached both halves.
        RunAxes(&H84)
        Assert.True(Moving(2) And Moving(7) And Not Moving(3))
        ' 同時スタート待ちのビットは戻し、動作モードはそのまま
        Assert.Equal(0, Reg(7, 23) And &H40000)
        Assert.Equal(Reg(2, 7), Reg(7, 7))

        ' FL 定速スタートだけ FL 速度
        Assert.Equal(0, hcp530_WritOpeMode(h, 3, 0))
        Assert.Equal(0, hcp530_CnstStartFL(h, 8))
        ' The simulated board starts at FL only for command 80 and at FH otherwise. So 200 and
        ' 2000 are the FL and FH values DevOpen left.
        Assert.Equal(200, Reg(3, 53))
        Assert.Equal(0, hcp530_WritOpeMode(h, 6, 0))
        Assert.Equal(0, hcp530_CnstStartFH(h, &H48))
        Assert.Equal(2000, Reg(6, 53))
        Assert.Equal(0, hcp530_EmgStop(h, &HFF))
        Assert.Equal(0, hcp530_CnstStartByDec(h, &H41))
        Assert.True(Moving(0) And Moving(6))
    End Sub

    <Fact>
    Public Sub StopsSplitTheirMaskAcrossBothHalves()
        Assert.Equal(256, hcp530_DecStop(h, 0))
        Assert.Equal(256, hcp530_QuickStop(h, 256))
        Assert.Equal(256, hcp530_EmgStop(h, -1))
        RunAxes(&H23)
        ' Only axis 5 stops. The decelerating stop then ends axes 0 and 1 normally, so main status
        ' holds just the end bit &H20.
        Assert.Equal(0, hcp530_QuickStop(h, &H20))
        Assert.True(Moving(0) And Not Moving(5))
        Assert.Equal(0, hcp530_DecStop(h, &H3))
        Assert.True(Not Moving(0) And Not Moving(1))
        Assert.Equal(&H20, MainSts(0))

        RunAxes(&H11)
        ' The simulated board adds &H10 only for an error end, and of its stop commands only code
        ' 5 ends with an error. Both halves show it.
        Assert.Equal(0, hcp530_EmgStop(h, &H11))
        Assert.Equal(&H30, MainSts(0))
        Assert.Equal(&H30, MainSts(4))
    End Sub

    <Fact>
    Public Sub SyncStopsStopOnlyTheSelectedAxes()
        Assert.Equal(256, hcp530_SyDecStop(h, 0))
        RunAxes(&H3)
        ' Only moving axes with bit &H1000000 of register 23 set stop on the sync command, so axis
        ' 1 keeps running. Bit &H80000 of register 28 stays set on axis 0.
        Assert.Equal(0, hcp530_SyDecStop(h, 1))
        Assert.True(Not Moving(0) And Moving(1))
        Assert.Equal(&H80000, Reg(0, 28) And &H80000)
        RunAxes(&H10)
        ' After an upper-half sync stop, that register 23 bit is clear again and register 7
        ' matches axis 0's, which also ran in mode 0.
        Assert.Equal(0, hcp530_SyDecStop(h, &H10))
        Assert.False(Moving(4))
        Assert.Equal(0, Reg(4, 23) And &H1000000)
        Assert.Equal(Reg(0, 7), Reg(4, 7))

        RunAxes(&H1)
        ' The quick sync stop ends axis 1 while axis 0 runs, and it leaves bit &H80000 of register
        ' 28 clear.
        Assert.Equal(0, hcp530_SyQuickStop(h, 2))
        Assert.True(Moving(0) And Not Moving(1))
        Assert.Equal(0, Reg(1, 28) And &H80000)
    End Sub

    <Fact>
    Public Sub ServoCallsSplitTheirMask()
        Dim s As Short
        ' Bit 0 of the sub status follows the last servo command given to that axis on the
        ' simulated board.
        Assert.Equal(256, hcp530_SvOn(h, 0))
        Assert.Equal(0, hcp530_SvOn(h, &H11))
        Assert.Equal(0, hcp530_SvOff(h, &H10))
        Assert.Equal(0, hcp530_ReadSubSts(h, 0, s))
        Assert.Equal(1, s And 1)
        Assert.Equal(0, hcp530_ReadSubSts(h, 4, s))
        Assert.Equal(0, s And 1)
        ' Only the results are checked here, because the simulated board accepts commands 25, 17
        ' and 4 without changing any state.
        Assert.Equal(0, hcp530_SvResetOn(h, &HFF))
        Assert.Equal(0, hcp530_SvResetOff(h, &HFF))
        ' Afterwards axis 0 reads servo off and axis 4 reads on, the reverse of what SvOn and
        ' SvOff left.
        Assert.Equal(0, hcp530_PMOn(h, 1))
        Assert.Equal(0, hcp530_ReadSubSts(h, 0, s))
        Assert.Equal(0, s And 1)
        Assert.Equal(0, hcp530_PMOff(h, &H10))
        Assert.Equal(0, hcp530_ReadSubSts(h, 4, s))
        Assert.Equal(1, s And 1)
    End Sub

    '-------------------------------------------------------------
    '   加速レート計算
    '-------------------------------------------------------------
    <Fact>
    Public Sub CalAccRateHasThreeFormsAndRejections()
        Dim rate As Integer
        ' The same first three arguments give 245 with 100 as the last argument, 136 with 1 as the
        ' fifth, and 272 with both 0.
        Assert.Equal(0, hcp530_CalAccRate(rate, 100, 2000, 200, 0, 100))
        Assert.Equal(245, rate)
        Assert.Equal(0, hcp530_CalAccRate(rate, 100, 2000, 200, 1, 0))
        Assert.Equal(136, rate)
        Assert.Equal(0, hcp530_CalAccRate(rate, 100, 2000, 200, 0, 0))
        Assert.Equal(272, rate)
        ' Rejections: a zero second or third argument, 200 in place of 2000, and a first argument
        ' of 0, -100 or 100000. The last one still writes its result, above 65535.
        Assert.Equal(256, hcp530_CalAccRate(rate, 100, 0, 200, 0, 0))
        Assert.Equal(256, hcp530_CalAccRate(rate, 100, 2000, 0, 0, 0))
        Assert.Equal(256, hcp530_CalAccRate(rate, 100, 200, 200, 0, 0))
        Assert.Equal(256, hcp530_CalAccRate(rate, 0, 2000, 200, 0, 0))
        Assert.Equal(256, hcp530_CalAccRate(rate, -100, 2000, 200, 0, 0))
        Assert.Equal(256, hcp530_CalAccRate(rate, 100000, 2000, 200, 0, 0))
        Assert.True(rate > 65535)
    End Sub

End Class
