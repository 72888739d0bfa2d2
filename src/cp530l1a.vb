' Wraps lower-level cp530_ calls into configuration, motion-start, stop, status and
' rate-calculation functions for a motion board with up to eight axes. Each device function checks
' its arguments and returns 256 when one is out of range. It then either passes a value straight
' to a numbered register, or does a read-modify-write in which the read number is 64 above the
' write number (220 read, 156 written; 199/135; 222/158). hcp530_GetDevInfo and hcp530_DevOpen
' come first: DevOpen yields the handle the device functions take, and writes default register and
' port values that the setters later change bit by bit. Multi-axis commands take an 8-bit mask,
' bit n for axis n, and route axes 0–3 through axis argument 0 and axes 4–7 through axis argument
' 4.
Option Explicit On 

Imports System.Runtime.InteropServices

Module cp530l1a


''' <summary>
''' Port numbers passed to cp530_rPortB and cp530_wPortB. The ELS and DLS ports hold one bit per
''' axis, bit n for axis n, and SetEls and SetDlsSel change only their axis's bit by
''' read-modify-write, so the other axes' bits survive.
''' </summary>
Public Const CP53_ELS_PORT As Byte = &H80
Public Const CP53_DLS_PORT As Byte = &H82
Public Const CP53_CP4_PORT As Byte = &H84
Public Const CP53_CP5_PORT As Byte = &H86
Public Const CP53_OLS_PORT As Byte = &H88
Public Const CP53_ALM_PORT As Byte = &H8A
''' <summary>
''' Has the same value, &amp;H8A, as CP53_ALM_PORT, so the ALM-port write in DevOpen reaches this
''' port number too.
''' </summary>
Public Const CP57_J3CO_PRT As Byte = &H8A
''' <summary>
''' DevOpen writes &amp;HFF to this port and the VBCO port only when the board code is &amp;H578A.
''' </summary>
Public Const CP57_XUCO_PRT As Byte = &H8C
Public Const CP57_VBCO_PRT As Byte = &H8E
Public Const CP53_INT_PORT As Byte = &H90
''' <summary>
''' One character per operation-mode value 0–127, read by hcp530_WritOpeMode at position mode + 1. A
''' "0" at that position makes the mode rejected with 256; any other digit lets it through.
''' </summary>
Public Const MOD_TBL As String = "11100000100000001010010010100100101010001010100000000000000000000110111100000010010011100000000011111100000000000000000000000000"

''' <summary>
''' Fills the caller's count and device-info structure from the lower library, returning its error
''' code unchanged, or 256 when the reported count is unusable.
''' </summary>
Public Function hcp530_GetDevInfo(ByRef pDeviceCount As Int32, ByRef pDeviceInfo As HPCDEVICEINFO) As Int32

    Dim nRet, dev_total As Int32
    nRet = cp530_GetDeviceCount(dev_total)
    If nRet <> 0 Then
        hcp530_GetDevInfo = nRet
        Exit Function
    End If
    ' Only counts 1 to 15 are accepted; for 0 or 16 and above the function returns 256 and
    ' pDeviceCount is left untouched.
    If dev_total = 0 Or 16 <= dev_total Then
        hcp530_GetDevInfo = 256
        Exit Function
    End If
    ' The count is written before the info call, so the caller sees it even when that call then
    ' fails.
    pDeviceCount = dev_total
    nRet = cp530_GetDeviceInfo(dev_total, pDeviceInfo)
    If nRet <> 0 Then
        hcp530_GetDevInfo = nRet
        Exit Function
    End If
    hcp530_GetDevInfo = 0
End Function

''' <summary>
''' Opens the device, then runs a fixed initialization: group commands, board-code check, port
''' defaults and per-axis register defaults that the setters below later adjust. Errors during
''' initialization do not stop it; every call's code is ORed into nRet_, so a nonzero result means
''' at least one step failed, but a combined value need not equal any single error code.
''' </summary>
Public Function hcp530_DevOpen(ByRef hDeviceID As Int32, _
            ByRef DevInfo As HPCDEVICEINFO) As Int32

    Dim nRet, nRet_ As Int32
    Dim hDevID As Int32
    Dim sRet As Int16
    Dim wBcode As Int16
    Dim wSts As Int16

    nRet = cp530_OpenDevice(hDevID, DevInfo)
    If nRet <> 0 Then
        hcp530_DevOpen = nRet
        Exit Function
    End If
    ' The handle is stored before initialization, so hDeviceID holds it on every later return
    ' path, including the 512 return for an unknown board.
    hDeviceID = hDevID
    nRet_ = 0
    Dim axis_max As Int16 = 8
    ' Axis arguments 0 and 4 address the two four-axis groups, as in the stop and start functions,
    ' which route mask bits 0–3 through 0 and bits 4–7 through 4.
    nRet = cp530_wCmdW(hDevID, 0, 4)
    nRet_ = nRet_ Or nRet
    nRet = cp530_wCmdW(hDevID, 4, 4)
    nRet_ = nRet_ Or nRet
    nRet = cp530_GetBoardCode(hDevID, wBcode)
    nRet_ = nRet_ Or nRet

    ' The board code picks the axis count. &H578A always gives 8. &H5254 probes main status, and
    ' any other code returns 512 with the device still open.
    If wBcode = &H578A Then
        axis_max = 8
    ElseIf wBcode = &H5254 Then
        ' Reads the main status of axes 0 to 8 and stops at the first whose status has a bit of
        ' &H2004 set; that index becomes axis_max. For example, if axis 4 is the first with one of
        ' these bits, axis_max is 4. If none has them, axis_max keeps its initial 8.
        For sRet = 0 To 8
            nRet = cp530_rMstsW(hDevID, sRet, wSts)
            nRet_ = nRet_ Or nRet
            If (wSts And &H2004) <> 0 Then
                axis_max = sRet
                Exit For
            End If
        Next
    Else
        hcp530_DevOpen = 512
        Exit Function
    End If
    ' Port defaults depend on board and axis count. The DLS value sets one bit per present axis:
    ' &HFF for eight, &H3 for two, &HF for four. For the &H5254 board, axis_max values other than
    ' 2, 4 or 8 match no branch, and no port is written.
    If wBcode = &H578A Then
        nRet = cp530_wPortB(hDevID, CP53_ELS_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_DLS_PORT, &HFF)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_CP4_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_CP5_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_ALM_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP57_XUCO_PRT, &HFF)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP57_VBCO_PRT, &HFF)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_INT_PORT, 0)
        nRet_ = nRet_ Or nRet
    ElseIf axis_max = 2 Then
        nRet = cp530_wPortB(hDevID, CP53_ELS_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_DLS_PORT, &H3)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_CP4_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_CP5_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_INT_PORT, 0)
        nRet_ = nRet_ Or nRet
    ElseIf axis_max = 4 Then
        nRet = cp530_wPortB(hDevID, CP53_ELS_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_DLS_PORT, &HF)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_CP4_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_CP5_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_INT_PORT, 0)
        nRet_ = nRet_ Or nRet
    ElseIf axis_max = 8 Then
        nRet = cp530_wPortB(hDevID, CP53_ELS_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_CP4_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_OLS_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_ALM_PORT, 0)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wPortB(hDevID, CP53_INT_PORT, 0)
        nRet_ = nRet_ Or nRet
    End If

    ' Writes the same defaults to every present axis. The register numbers are the ones the
    ' setters use: 129 FL speed (200), 130 FH speed (2000), 131 acceleration rate, 133 multiplier
    ' (299), 155 aux speed (200) and 172 event mask (1). With axis_max 0 this loop body never
    ' runs.
    For sRet = 0 To axis_max - 1
        nRet = cp530_wReg(hDevID, sRet, 129, 200)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wReg(hDevID, sRet, 130, 2000)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wReg(hDevID, sRet, 131, &H554)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wReg(hDevID, sRet, 133, 299)
        nRet_ = nRet_ Or nRet
        ' Register 135 is the one WritOpeMode, SetInpos, SetAccProfile, SetAutoDec and SetDlsSel
        ' later modify by reading 199.
        nRet = cp530_wReg(hDevID, sRet, 135, &H8008000)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wReg(hDevID, sRet, 155, 200)
        nRet_ = nRet_ Or nRet
        ' Register 156 is shared by the ELS, OLS, alarm, in-position, counter-clear, command-pulse
        ' and DLS setters. Its low three bits here are 4, the value SetCmdPulse writes for cmdpls
        ' 0.
        nRet = cp530_wReg(hDevID, sRet, 156, &H20434004)
        nRet_ = nRet_ Or nRet
        ' Register 157 gets a board-specific default; SetEz later changes only its bit &H800000.
        If wBcode = &H578A Then
            nRet = cp530_wReg(hDevID, sRet, 157, &H20FD55)
        ElseIf wBcode = &H5254 Then
            nRet = cp530_wReg(hDevID, sRet, 157, &H20F555)
        End If
        nRet_ = nRet_ Or nRet
        nRet = cp530_wReg(hDevID, sRet, 158, &HF00002)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wReg(hDevID, sRet, 172, &H1)
        nRet_ = nRet_ Or nRet
        ' Sends each axis the command codes 16, 17 and 73, the same codes hcp530_SvOff/PMOn,
        ' hcp530_SvResetOff and hcp530_QuickStop send.
        nRet = cp530_wCmdW(hDevID, sRet, 16)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wCmdW(hDevID, sRet, 17)
        nRet_ = nRet_ Or nRet
        nRet = cp530_wCmdW(hDevID, sRet, 73)
        nRet_ = nRet_ Or nRet
    Next

    ' Returns 0 only when every call above returned 0.
    hcp530_DevOpen = nRet_

End Function

''' <summary>
''' Closes the handle from hcp530_DevOpen and returns the lower library's code unchanged.
''' </summary>
Public Function hcp530_DevClose(ByVal hDevID As Int32) As Int32
    Dim nRet As Int32

    nRet = cp530_CloseDevice(hDevID)

    hcp530_DevClose = nRet

End Function

''' <summary>
''' Sets the low four bits of register 158 to mode (0–12) and keeps the other bits, which are read
''' back through register 222. Bits 4–7 of the same register belong to hcp530_SetEz.
''' </summary>
Public Function hcp530_SetOrgMode(ByVal hDevID As Int32, ByVal axis As Int16, _
                            ByVal mode As Int16) As Int32
    Dim nRet, org_mode As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_SetOrgMode = 256
        Exit Function
    End If
    If mode < 0 Or mode > 12 Then
        hcp530_SetOrgMode = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 222, org_mode)
    If nRet <> 0 Then
        hcp530_SetOrgMode = nRet
        Exit Function
    End If
    ' Worked example: read &H2F3, mode 9. Clearing &H300 gives &H0F3, ORing &H100 gives &H1F3,
    ' clearing the low nibble gives &H1F0, and ORing 9 gives &H1F9.
    If mode = 9 Then                   ' Origin mode(U-turn) is executed.
        org_mode = org_mode And (Not &H300)   ' [Note] In this library,
        org_mode = org_mode Or &H100     '        origin mode(U-turn) is set
                                ' into "search-mode" always.
    End If
    org_mode = org_mode And (Not &HF)
    org_mode = org_mode Or mode
    nRet = cp530_wReg(hDevID, axis, 158, org_mode)
    hcp530_SetOrgMode = nRet

End Function

''' <summary>
''' With selctr nonzero, the function rebuilds the low 16 bits of register 159 and then writes the
''' two limits to registers 167 and 168. With selctr zero, it only clears bits in 159 and leaves the
''' limit registers as they were.
''' </summary>
Public Function hcp530_SetSls(ByVal hDevID As Int32, ByVal axis As Int16, _
                ByVal psls As Int32, ByVal msls As Int32, _
                ByVal selctr As Int16, ByVal st As Int16) As Int32
    Dim nRet, sls As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_SetSls = 256
        Exit Function
    End If
    If selctr <> 0 Then
        ' psls must be strictly greater than msls; equal limits also return 256.
        If psls <= msls Then
            hcp530_SetSls = 256
            Exit Function
        End If
        nRet = cp530_rReg(hDevID, axis, 223, sls)
        If nRet <> 0 Then
            hcp530_SetSls = nRet
            Exit Function
        End If
        ' The upper 16 bits read from 223 are kept and the low 16 are rebuilt from constants. With
        ' st nonzero the low half becomes &H5858, with st zero &H3838.
        sls = sls And &HFFFF0000
        sls = sls Or &H1818
        If st Then
            sls = sls Or &H4040
        Else
            sls = sls Or &H2020
        End If
        nRet = cp530_wReg(hDevID, axis, 159, sls)
        If nRet <> 0 Then
            hcp530_SetSls = nRet
            Exit Function
        Else
            ' The limits are written after the control word, so a failure here leaves the new
            ' control word already in place.
            nRet = cp530_wReg(hDevID, axis, 167, psls)
            If nRet <> 0 Then
                hcp530_SetSls = nRet
                Exit Function
            End If
            nRet = cp530_wReg(hDevID, axis, 168, msls)
            If nRet <> 0 Then
                hcp530_SetSls = nRet
                Exit Function
            End If
        End If
    Else
        nRet = cp530_rReg(hDevID, axis, 223, sls)
        If nRet <> 0 Then
            hcp530_SetSls = nRet
            Exit Function
        End If
        ' Clears bits &H1C1C, meaning bits 2–4 and 10–12, in the low half; the &H2020 and &H4040
        ' bits set by the enable path are left as they were.
        sls = sls And &HFFFFE3E3
        nRet = cp530_wReg(hDevID, axis, 159, sls)
        hcp530_SetSls = nRet
        Exit Function
    End If
    hcp530_SetSls = 0

End Function

''' <summary>
''' Changes two separate places: this axis's bit in the shared ELS port, set by pol, and bit &amp;H8
''' of register 156, set by st.
''' </summary>
Public Function hcp530_SetEls(ByVal hDevID As Int32, _
                        ByVal axis As Int16, ByVal pol As Int16, _
                        ByVal st As Int16) As Int32
    Dim nRet, enf As Int32
    Dim cp4 As Byte

    If axis < 0 Or axis > 7 Then
        hcp530_SetEls = 256
        Exit Function
    End If
    nRet = cp530_rPortB(hDevID, CP53_ELS_PORT, cp4)
    If nRet <> 0 Then
        hcp530_SetEls = nRet
        Exit Function
    End If
    If pol <> 0 Then
        ' System.Math.Pow returns a Double, which is converted to an integer before the bitwise
        ' operation. Axis 3 gives 8, and axis 7 gives 128, which still fits the Byte.
        cp4 = cp4 Or System.Math.Pow(2, axis)
    Else
        ' Not of the converted power has every bit set except this axis's bit, so ANDing with the
        ' port byte clears just that bit.
        cp4 = cp4 And (Not System.Math.Pow(2, axis))
    End If
    nRet = cp530_wPortB(hDevID, CP53_ELS_PORT, cp4)
    If nRet <> 0 Then
        hcp530_SetEls = nRet
        Exit Function
    End If
    ' The port is already written when this read runs, so a register failure leaves the new
    ' polarity bit in place.
    nRet = cp530_rReg(hDevID, axis, 220, enf)
    If nRet <> 0 Then
        hcp530_SetEls = nRet
        Exit Function
    End If
    If st Then
        enf = enf Or &H8
    Else
        enf = enf And (Not &H8)
    End If
    nRet = cp530_wReg(hDevID, axis, 156, enf)
    hcp530_SetEls = nRet

End Function

''' <summary>
''' Read-modify-write of bit &amp;H80 in register 156 from pol, leaving the other bits of the shared
''' register unchanged.
''' </summary>
Public Function hcp530_SetOls(ByVal hDevID As Int32, _
                ByVal axis As Int16, ByVal pol As Int16) As Int32
    Dim nRet, enf As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_SetOls = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 220, enf)
    If nRet <> 0 Then
        hcp530_SetOls = nRet
        Exit Function
    End If
    If pol <> 0 Then
        enf = enf Or &H80
    Else
        enf = enf And (Not &H80)
    End If
    nRet = cp530_wReg(hDevID, axis, 156, enf)
    hcp530_SetOls = nRet

End Function

''' <summary>
''' Sets two bits of register 156 in one write: &amp;H200 from pol and &amp;H100 from st.
''' </summary>
Public Function hcp530_SetSvAlm(ByVal hDevID As Int32, ByVal axis As Int16, _
                ByVal pol As Int16, ByVal st As Int16) As Int32

    Dim nRet, enf As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetSvAlm = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 220, enf)
    If nRet <> 0 Then
        hcp530_SetSvAlm = nRet
        Exit Function
    End If
    If pol <> 0 Then
        enf = enf Or &H200
    Else
        enf = enf And (Not &H200)
    End If
    If st <> 0 Then
        enf = enf Or &H100
    Else
        enf = enf And (Not &H100)
    End If
    nRet = cp530_wReg(hDevID, axis, 156, enf)
    hcp530_SetSvAlm = nRet

End Function

''' <summary>
''' Bit &amp;H200 of register 135 follows enable. Only when enable is nonzero does bit &amp;H400000
''' of register 156 take pol; otherwise pol is ignored and 156 is not touched.
''' </summary>
Public Function hcp530_SetInpos(ByVal hDevID As Int32, _
                ByVal axis As Int16, ByVal enable As Int16, _
                ByVal pol As Int16) As Int32
    Dim nRet, enf As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetInpos = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 199, enf)
    If nRet <> 0 Then
        hcp530_SetInpos = nRet
        Exit Function
    End If
    If enable <> 0 Then
        enf = enf Or &H200
    Else
        enf = enf And (Not &H200)
    End If
    nRet = cp530_wReg(hDevID, axis, 135, enf)
    If nRet <> 0 Then
        hcp530_SetInpos = nRet
        Exit Function
    End If
    ' On the enabled success path the function reaches End Function without assigning a result, so
    ' it returns the Int32 default of 0.
    If enable <> 0 Then
        nRet = cp530_rReg(hDevID, axis, 220, enf)
        If nRet <> 0 Then
            hcp530_SetInpos = nRet
            Exit Function
        End If
        If pol <> 0 Then
            enf = enf Or &H400000
        Else
            enf = enf And (Not &H400000)
        End If
        nRet = cp530_wReg(hDevID, axis, 156, enf)
        If nRet <> 0 Then
            hcp530_SetInpos = nRet
            Exit Function
        End If
    Else
        ' nRet is 0 here, because a nonzero code from the 135 write has already returned.
        hcp530_SetInpos = nRet
        Exit Function
    End If
End Function

''' <summary>
''' Writes the low four bits of count into bits 4–7 of register 158, keeping the origin-mode nibble
''' set by hcp530_SetOrgMode, and then sets bit &amp;H800000 of register 157 from pol.
''' </summary>
Public Function hcp530_SetEz(ByVal hDevID As Int32, _
                ByVal axis As Int16, _
                ByVal count As Int16, _
                ByVal pol As Int16) As Int32

    Dim nRet, msk As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_SetEz = 256
        Exit Function
    End If
    ' Counts above 15 wrap instead of being rejected: 18 And &HF gives 2.
    count = count And &HF
    nRet = cp530_rReg(hDevID, axis, 222, msk)
    If nRet <> 0 Then
        hcp530_SetEz = nRet
        Exit Function
    End If
    msk = msk And (Not &HF0)
    ' Multiplying by &H10 moves the nibble into bits 4–7; count 5 gives &H50.
    msk = msk Or (count * &H10)
    nRet = cp530_wReg(hDevID, axis, 158, msk)
    If nRet <> 0 Then
        hcp530_SetEz = nRet
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 221, msk)
    If nRet <> 0 Then
        hcp530_SetEz = nRet
        Exit Function
    End If
    If pol <> 0 Then
        msk = msk Or &H800000
    Else
        msk = msk And (Not &H800000)
    End If
    nRet = cp530_wReg(hDevID, axis, 157, msk)
    hcp530_SetEz = nRet

End Function

''' <summary>
''' Maps enable 0–3 onto bits &amp;HC00 of register 156: 0 clears both bits, 1 sets &amp;H800, 2
''' sets &amp;H400 and 3 sets both.
''' </summary>
Public Function hcp530_SetSvCtrCl(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal enable As Int16) As Int32
    Dim nRet, enf As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_SetSvCtrCl = 256
        Exit Function
    End If
    If enable < 0 Or enable > 3 Then   ' 0 <-- disable
        hcp530_SetSvCtrCl = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 220, enf)
    If nRet <> 0 Then
        hcp530_SetSvCtrCl = nRet
        Exit Function
    End If
    ' Both bits are cleared first, so the chosen value replaces the previous setting and is not
    ' merged with it.
    enf = enf And (Not &HC00)
    Select Case enable
        Case 0
        Case 1
            enf = enf Or &H800
        Case 2
            enf = enf Or &H400
        Case 3
            enf = enf Or &HC00
        Case Else
            hcp530_SetSvCtrCl = 256
            Exit Function
    End Select
    nRet = cp530_wReg(hDevID, axis, 156, enf)
    hcp530_SetSvCtrCl = nRet

End Function

''' <summary>
''' Replaces the low three bits of register 156 with a value chosen by cmdpls: 0 gives 4, 1 gives 2,
''' 2 gives 7 and 3 gives 0. The other bits are kept.
''' </summary>
Public Function hcp530_SetCmdPulse(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal cmdpls As Int32) As Int32
    Dim nRet, enf As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_SetCmdPulse = 256
        Exit Function
    End If
    If cmdpls < 0 Or cmdpls > 3 Then
        hcp530_SetCmdPulse = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 220, enf)
    If nRet <> 0 Then
        hcp530_SetCmdPulse = nRet
        Exit Function
    End If
    enf = enf And (Not &H7)
    Select Case cmdpls
        Case 0
            enf = enf Or &H4
        Case 1
            enf = enf Or &H2
        Case 2
            enf = enf Or &H7
        Case 3
            enf = enf Or &H0
        Case Else
            hcp530_SetCmdPulse = 256
            Exit Function
    End Select
    nRet = cp530_wReg(hDevID, axis, 156, enf)
    hcp530_SetCmdPulse = nRet
End Function

''' <summary>
''' Bit &amp;H400 of register 135 follows accpro; any nonzero Int16 counts as set.
''' </summary>
Public Function hcp530_SetAccProfile(ByVal hDevID As Int32, _
            ByVal axis As Int16, _
            ByVal accpro As Int16) As Int32
    Dim nRet, enf As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_SetAccProfile = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 199, enf)
    If nRet <> 0 Then
        hcp530_SetAccProfile = nRet
        Exit Function
    End If
    If accpro Then
        enf = enf Or &H400
    Else
        enf = enf And (Not &H400)
    End If
    nRet = cp530_wReg(hDevID, axis, 135, enf)
    hcp530_SetAccProfile = nRet

End Function

''' <summary>
''' Bit &amp;H2000 of register 135 follows para, with the other bits read back through register 199
''' and kept.
''' </summary>
Public Function hcp530_SetAutoDec(ByVal hDevID As Int32, _
            ByVal axis As Int16, ByVal para As Int16) As Int32
    Dim nRet, enf As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetAutoDec = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 199, enf)
    If nRet <> 0 Then
        hcp530_SetAutoDec = nRet
        Exit Function
    End If
    If para <> 0 Then
        enf = enf Or &H2000
    Else
        enf = enf And (Not &H2000)
    End If
    nRet = cp530_wReg(hDevID, axis, 135, enf)
    hcp530_SetAutoDec = nRet

End Function

''' <summary>
''' Updates three places for one axis: its bit in the shared DLS port, bit &amp;H100 of register
''' 135, and bits &amp;H10, &amp;H20, &amp;H40 and &amp;H1000000 of register 156.
''' </summary>
Public Function hcp530_SetDlsSel(ByVal hDevID As Int32, _
    ByVal axis As Int16, ByVal enable As Int16, ByVal pol As Int16, _
    ByVal motion As Int16, ByVal latch As Int16) As Int32

    Dim nRet, enf, sRet As Int32
    Dim cp4 As Byte

    If axis < 0 Or axis > 7 Then
        hcp530_SetDlsSel = 256
        Exit Function
    End If
    If enable < 0 Or enable > 2 Then
        hcp530_SetDlsSel = 256
        Exit Function

    End If
    ' All three reads happen before any write, so a read failure changes nothing on the device.
    nRet = cp530_rPortB(hDevID, CP53_DLS_PORT, cp4)
    If nRet <> 0 Then
        hcp530_SetDlsSel = nRet
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 199, sRet)
    If nRet <> 0 Then
        hcp530_SetDlsSel = nRet
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 220, enf)
    If nRet <> 0 Then
        hcp530_SetDlsSel = nRet
        Exit Function
    End If
    Select Case enable
        ' Mode 0 clears the port bit, sets &H100 in 135, drops &H1000000, and puts pol into &H40.
        Case 0
            cp4 = cp4 And (Not System.Math.Pow(2, axis))
            sRet = sRet Or &H100
            enf = enf And (Not &H1000000)
            If pol <> 0 Then
                enf = enf Or &H40
            Else
                enf = enf And (Not &H40)
            End If

        ' Mode 1 sets the port bit, clears &H100, drops &H40, and puts pol into &H1000000, the
        ' opposite polarity bit from mode 0.
        Case 1
            cp4 = cp4 Or System.Math.Pow(2, axis)
            sRet = sRet And (Not &H100)
            enf = enf And (Not &H40)
            If pol <> 0 Then
                enf = enf Or &H1000000
            Else
                enf = enf And (Not &H1000000)
            End If

        ' Mode 2 clears both the port bit and &H100 and leaves both polarity bits of 156 as read;
        ' pol is ignored.
        Case 2
            cp4 = cp4 And (Not System.Math.Pow(2, axis))
            sRet = sRet And (Not &H100)
        Case Else
            hcp530_SetDlsSel = 256
            Exit Function
    End Select

    If motion <> 0 Then
        enf = enf Or &H10
    Else
        enf = enf And (Not &H10)
    End If
    If latch <> 0 Then
        enf = enf Or &H20
    Else
        enf = enf And (Not &H20)
    End If
    ' The writes go in the order 156, 135, port, so a failure partway leaves the earlier writes in
    ' place.
    nRet = cp530_wReg(hDevID, axis, 156, enf)
    If nRet <> 0 Then
        hcp530_SetDlsSel = nRet
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 135, sRet)
    If nRet <> 0 Then
        hcp530_SetDlsSel = nRet
        Exit Function
    End If
    nRet = cp530_wPortB(hDevID, CP53_DLS_PORT, cp4)
    hcp530_SetDlsSel = nRet
End Function

''' <summary>
''' Copies the main status word for one axis into msts; msts is written only when the read succeeds.
''' </summary>
Public Function hcp530_ReadMainSts(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByRef msts As Int16) As Int32
    Dim nRet As Int32
    Dim sRet As Int16
    If axis < 0 Or axis > 7 Then
        hcp530_ReadMainSts = 256
        Exit Function
    End If
    nRet = cp530_rMstsW(hDevID, axis, sRet)
    If nRet <> 0 Then
        hcp530_ReadMainSts = nRet
        Exit Function
    End If
    msts = sRet
    hcp530_ReadMainSts = 0
End Function

''' <summary>
''' Error status comes from register 242; ests is written only on success.
''' </summary>
Public Function hcp530_ReadErrorSts(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByRef ests As Int32) As Int32
    Dim nRet, sts As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_ReadErrorSts = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 242, sts)
    If nRet <> 0 Then
        hcp530_ReadErrorSts = nRet
        Exit Function
    End If
    ests = sts
    hcp530_ReadErrorSts = 0
End Function

''' <summary>
''' Event status comes from register 243, whose bits are selected by the mask written through
''' hcp530_SetEventMask.
''' </summary>
Public Function hcp530_ReadEventSts(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByRef ists As Int32) As Int32

    Dim nRet, sts As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_ReadEventSts = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 243, sts)
    If nRet <> 0 Then
        hcp530_ReadEventSts = nRet
        Exit Function
    End If
    ists = sts
    hcp530_ReadEventSts = 0
End Function

''' <summary>
''' Reads the sub status word through cp530_rSstsW, not through a numbered register; ssts is written
''' only on success.
''' </summary>
Public Function hcp530_ReadSubSts(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByRef ssts As Int16) As Int32
    Dim nRet As Int32
    Dim sRet As Int16
    If axis < 0 Or axis > 7 Then
        hcp530_ReadSubSts = 256
        Exit Function
    End If
    nRet = cp530_rSstsW(hDevID, axis, sRet)
    If nRet <> 0 Then
        hcp530_ReadSubSts = nRet
        Exit Function
    End If
    ssts = sRet
    hcp530_ReadSubSts = 0
End Function

''' <summary>
''' Extended status comes from register 241.
''' </summary>
Public Function hcp530_ReadExSts(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByRef exsts As Int32) As Int32
    Dim nRet, er4 As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_ReadExSts = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 241, er4)
    If nRet <> 0 Then
        hcp530_ReadExSts = nRet
        Exit Function
    End If
    exsts = er4
    hcp530_ReadExSts = 0
End Function

''' <summary>
''' Takes no axis argument and reads register 255 through axis 0, so it has no range check.
''' </summary>
Public Function hcp530_ReadIpSts(ByVal hDevID As Int32, _
                        ByRef ipsts As Int32) As Int32
    Dim nRet, ip As Int32
    nRet = cp530_rReg(hDevID, 0, 255, ip)
    If nRet <> 0 Then
        hcp530_ReadIpSts = nRet
        Exit Function
    End If
    ipsts = ip
    hcp530_ReadIpSts = 0
End Function

Public Function hcp530_ReadSpd(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByRef spd As Int32) As Int32
    Dim nRet, sp As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_ReadSpd = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 245, sp)
    If nRet <> 0 Then
        hcp530_ReadSpd = nRet
        Exit Function
    End If
    ' Only the low 16 bits are returned: a raw &H12345678 gives &H5678.
    spd = sp And &HFFFF
    hcp530_ReadSpd = 0

End Function

''' <summary>
''' selctr 1–4 picks read register 226 + selctr, so counter 2 reads register 228. That is 64 above
''' the 164 that hcp530_WritCtr writes for the same counter.
''' </summary>
Public Function hcp530_ReadCtr(ByVal hDevID As Int32, ByVal axis As Int16, _
                ByVal selctr As Int16, ByRef count As Int32) As Int32
    Dim nRet, preset As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_ReadCtr = 256
        Exit Function
    End If
    If selctr < 1 Or 4 < selctr Then
        hcp530_ReadCtr = 256
        Exit Function
    End If
    nRet = cp530_rReg(hDevID, axis, 226 + selctr, preset)
    If nRet <> 0 Then
        hcp530_ReadCtr = nRet
        Exit Function
    End If
    count = preset
    hcp530_ReadCtr = 0

End Function

''' <summary>
''' Only the low 18 bits may be set: &amp;H3FFFF passes and &amp;H40000 returns 256. DevOpen's
''' default for this register is 1.
''' </summary>
Public Function hcp530_SetEventMask(ByVal hDevID As Int32, _
                        ByVal axis As Int16, ByVal mask As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetEventMask = 256
        Exit Function
    End If
    If (mask And (Not &H3FFFF)) <> 0 Then
        hcp530_SetEventMask = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 172, mask)
    hcp530_SetEventMask = nRet

End Function

''' <summary>
''' Register 129 accepts 1 to 65535; DevOpen sets it to 200.
''' </summary>
Public Function hcp530_SetFLSpd(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal spd As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetFLSpd = 256
        Exit Function
    End If
    If spd <= 0 Or 65535 < spd Then
        hcp530_SetFLSpd = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 129, spd)
    hcp530_SetFLSpd = nRet

End Function

''' <summary>
''' Register 155 accepts 1 to 65535; DevOpen sets it to 200.
''' </summary>
Public Function hcp530_SetAuxSpd(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal spd As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetAuxSpd = 256
        Exit Function
    End If
    If spd <= 0 Or 65535 < spd Then
        hcp530_SetAuxSpd = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 155, spd)
    hcp530_SetAuxSpd = nRet
End Function

''' <summary>
''' Only 0 and values above 65535 are rejected here. hcp530_CalAccRate produces values in 1–65535
''' for this register.
''' </summary>
Public Function hcp530_SetAccRate(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal rate As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetAccRate = 256
        Exit Function
    End If
    If rate = 0 Or 65535 < rate Then
        hcp530_SetAccRate = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 131, rate)
    hcp530_SetAccRate = nRet

End Function

''' <summary>
''' Only values above 65535 are rejected, so 0 is written to register 132.
''' </summary>
Public Function hcp530_SetDecRate(ByVal hDevID As Int32, ByVal axis As Int16, _
                                ByVal rate As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetDecRate = 256
        Exit Function
    End If
    If 65535 < rate Then
        hcp530_SetDecRate = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 132, rate)
    hcp530_SetDecRate = nRet
End Function

''' <summary>
''' Any value of 2 or more is written to register 133; DevOpen's default is 299.
''' </summary>
Public Function hcp530_SetMult(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal rmg As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetMult = 256
        Exit Function
    End If
    If rmg < 2 Then
        hcp530_SetMult = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 133, rmg)
    hcp530_SetMult = nRet
End Function

''' <summary>
''' dstnc goes to register 134 with no range check.
''' </summary>
Public Function hcp530_SetDecPoint(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal dstnc As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_SetDecPoint = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 134, dstnc)
    hcp530_SetDecPoint = nRet
End Function

''' <summary>
''' Checks mode against MOD_TBL and then replaces the low byte of register 135 with it, keeping the
''' higher bits other than &amp;H4000.
''' </summary>
Public Function hcp530_WritOpeMode(ByVal hDevID As Int32, ByVal axis As Int16, _
                ByVal mode As Int16) As Int32
    Dim nRet, main_mod As Int32

    If axis < 0 Or axis > 7 Then
        hcp530_WritOpeMode = 256
        Exit Function
    End If
    ' Only 0–127 pass this check, so the table index below stays within the 128 characters.
    If (mode And (Not &H7F)) <> 0 Then
        hcp530_WritOpeMode = 256
        Exit Function
    End If
    ' Mid$ is 1-based, hence mode + 1: mode 5 reads the sixth character, and Val turns it into the
    ' digit.
    main_mod = Val(Mid$(MOD_TBL, mode + 1, 1))
    If main_mod = 0 Then
        hcp530_WritOpeMode = 256
        Exit Function
    End If
    ' The table result served only as the gate; main_mod is overwritten with the current register
    ' contents.
    nRet = cp530_rReg(hDevID, axis, 199, main_mod)
    If nRet <> 0 Then
        hcp530_WritOpeMode = nRet
        Exit Function
    End If
    ' The mask clears the low byte and bit &H4000, so a mode written earlier does not leave bits
    ' behind.
    main_mod = main_mod And &HFFFFBF00
    ' Mode 66 is written as &H4041, setting bit &H4000 and a low byte of &H41, not the value 66
    ' itself.
    If mode = 66 Then
        main_mod = main_mod Or &H4041
    Else
        main_mod = main_mod Or mode
    End If
    nRet = cp530_wReg(hDevID, axis, 135, main_mod)
    hcp530_WritOpeMode = nRet

End Function

''' <summary>
''' FH speed register 130 accepts 1 to 65535; DevOpen sets it to 2000.
''' </summary>
Public Function hcp530_WritFHSpd(ByVal hDevID As Int32, ByVal axis As Int16, _
            ByVal spd As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_WritFHSpd = 256
        Exit Function
    End If
    If spd <= 0 Or 65535 < spd Then
        hcp530_WritFHSpd = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 130, spd)
    hcp530_WritFHSpd = nRet
End Function

''' <summary>
''' Both hcp530_WritPos and hcp530_WritLine write register 128 and accept the range -&amp;H8000000
''' to &amp;H7FFFFFF, which is -134217728 to 134217727.
''' </summary>
Public Function hcp530_WritPos(ByVal hDevID As Int32, ByVal axis As Int16, _
                                ByVal dstnc As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_WritPos = 256
        Exit Function
    End If
    If dstnc < -&H8000000 Or &H7FFFFFF < dstnc Then
        hcp530_WritPos = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 128, dstnc)
    hcp530_WritPos = nRet
End Function

Public Function hcp530_WritLine(ByVal hDevID As Int32, ByVal axis As Int16, _
                                ByVal dstnc As Int32) As Int32
    Dim nRet As Int32
    If axis < 0 Or axis > 7 Then
        hcp530_WritLine = 256
        Exit Function
    End If
    If dstnc < -&H8000000 Or &H7FFFFFF < dstnc Then
        hcp530_WritLine = 256
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, axis, 128, dstnc)
    hcp530_WritLine = nRet
End Function

''' <summary>
''' axis here is a pair index from 0 to 11, not an axis number. Each pair receives its end distances
''' in register 128 and its center offsets in register 136, for the first axis and then the second.
''' </summary>
Public Function hcp530_WritCircl(ByVal hDevID As Int32, _
            ByVal axis As Int16, ByVal dstnc1 As Int32, _
            ByVal dstnc2 As Int32, ByVal center1 As Int32, _
            ByVal center2 As Int32) As Int32
    Dim nRet As Int32
    Dim ax1, ax2 As Int16

    If axis < 0 Or axis > 11 Then
        hcp530_WritCircl = 256
        Exit Function
    End If
    If dstnc1 < -&H8000000 Or &H7FFFFFF < dstnc1 Then
        hcp530_WritCircl = 256
        Exit Function
    End If
    If dstnc2 < -&H8000000 Or &H7FFFFFF < dstnc2 Then
        hcp530_WritCircl = 256
        Exit Function
    End If
    If center1 < -&H8000000 Or &H7FFFFFF < center1 Then
        hcp530_WritCircl = 256
        Exit Function
    End If
    If center2 < -&H8000000 Or &H7FFFFFF < center2 Then
        hcp530_WritCircl = 256
        Exit Function
    End If
    ' At least one center offset must be nonzero.
    If center1 = 0 And center2 = 0 Then
        hcp530_WritCircl = 256
        Exit Function
    End If
    'select axes according to axis pair combination
    Select Case axis
        ' Pairs 0–5 cover every combination of axes 0–3 and pairs 6–11 every combination of axes
        ' 4–7; pair 7, for example, drives axes 4 and 6.
        Case 0
            ax1 = 0
            ax2 = 1
        Case 1
            ax1 = 0
            ax2 = 2
        Case 2
            ax1 = 0
            ax2 = 3
        Case 3
            ax1 = 1
            ax2 = 2
        Case 4
            ax1 = 1
            ax2 = 3
        Case 5
            ax1 = 2
            ax2 = 3
        Case 6
            ax1 = 4
            ax2 = 5
        Case 7
            ax1 = 4
            ax2 = 6
        Case 8
            ax1 = 4
            ax2 = 7
        Case 9
            ax1 = 5
            ax2 = 6
        Case 10
            ax1 = 5
            ax2 = 7
        Case 11
            ax1 = 6
            ax2 = 7
    End Select

    ' Writes stop at the first failure, so earlier values of the pair can already be set when an
    ' error is returned.
    nRet = cp530_wReg(hDevID, ax1, 128, dstnc1)
    If nRet <> 0 Then
        hcp530_WritCircl = nRet
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, ax2, 128, dstnc2)
    If nRet <> 0 Then
        hcp530_WritCircl = nRet
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, ax1, 136, center1)
    If nRet <> 0 Then
        hcp530_WritCircl = nRet
        Exit Function
    End If
    nRet = cp530_wReg(hDevID, ax2, 136, center2)
    hcp530_WritCircl = nRet

End Function

''' <summary>
''' selctr 1–4 picks write register 162 + selctr, from 163 to 166, which hcp530_ReadCtr reads back
''' 64 higher.
''' </summary>
Public Function hcp530_WritCtr(ByVal hDevID As Int32, ByVal axis As Int16, _
                        ByVal preset As Int32, ByVal selctr As Int32) As Int32
    Dim nRet As Int32
    Dim comd As Byte
    If axis < 0 Or axis > 7 Then
        hcp530_WritCtr = 256
        Exit Function
    End If
    If selctr < 1 Or 4 < selctr Then
        hcp530_WritCtr = 256
        Exit Function
    End If
    ' Counter 3 accepts only a 16-bit range, -32768 to 32767; the others accept the 28-bit range
    ' -134217728 to 134217727.
    If selctr = 3 Then
        If preset < -&H8000 Or &H7FFF < preset Then
            hcp530_WritCtr = 256
            Exit Function
        End If
    Else
        If preset < -&H8000000 Or &H7FFFFFF < preset Then
            hcp530_WritCtr = 256
            Exit Function
        End If
    End If
    comd = 162 + selctr
    nRet = cp530_wReg(hDevID, axis, comd, preset)
    hcp530_WritCtr = nRet

End Function

''' <summary>
''' axis is a bit mask, bit n for axis n, from 1 to 255. Command 74 goes to group 0 with bits 0–3
''' placed at bits 8–11, and to group 4 with bits 4–7 moved to the same place.
''' </summary>
Public Function hcp530_DecStop(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet As Int32
    If axis <= 0 Or axis > 255 Then
        hcp530_DecStop = 256
        Exit Function
    End If
    ' Example: mask &H31 sends 74 Or &H100 to group 0, then 74 Or &H300 to group 4. Mask &H05
    ' takes the Else branch and sends only 74 Or &H500 to group 0.
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 74 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_DecStop = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 74 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 74 Or axis * 256)
    End If
    hcp530_DecStop = nRet

End Function

''' <summary>
''' Same mask routing as hcp530_DecStop, with command 73, the code DevOpen sends to each axis at
''' start-up.
''' </summary>
Public Function hcp530_QuickStop(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet As Int32

    If axis <= 0 Or axis > 255 Then
        hcp530_QuickStop = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 73 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_QuickStop = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 73 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 73 Or axis * 256)
    End If
    hcp530_QuickStop = nRet

End Function

''' <summary>
''' Same mask routing as hcp530_DecStop, with command 5.
''' </summary>
Public Function hcp530_EmgStop(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet As Int32
    If axis <= 0 Or axis > 255 Then
        hcp530_EmgStop = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 5 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_EmgStop = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 5 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 5 Or (axis * 256))
    End If
    hcp530_EmgStop = nRet

End Function

''' <summary>
''' For every axis, sets or clears a flag in register 151, sets bit &amp;H80000 of register 156 on
''' the selected axes, and then sends command 7 to group 4. The flag is then cleared again on
''' selected axes 4–7.
''' </summary>
Public Function hcp530_SyDecStop(ByVal hDevID As Int32, ByVal axis As Int16) As Int32

    Dim nRet, msk As Int32
    Dim sRet As Int16
    Dim mskTbl(8) As Int16

    mskTbl(0) = 1
    mskTbl(1) = 2
    mskTbl(2) = 4
    mskTbl(3) = 8
    mskTbl(4) = 16
    mskTbl(5) = 32
    mskTbl(6) = 64
    mskTbl(7) = 128

    If axis <= 0 Or axis > 255 Then
        hcp530_SyDecStop = 256
        Exit Function
    End If

    ' All eight axes are visited, so unselected axes also get their register 151 flag cleared.
    For sRet = 0 To 7

        If axis And mskTbl(sRet) Then
            nRet = cp530_rReg(hDevID, sRet, 220, msk)
            If nRet <> 0 Then
                hcp530_SyDecStop = nRet
                Exit Function
            End If
            ' Setting &H80000 here is the only register difference from hcp530_SyQuickStop, which
            ' clears this bit.
            msk = msk Or &H80000
            nRet = cp530_wReg(hDevID, sRet, 156, msk)
            If nRet <> 0 Then
                hcp530_SyDecStop = nRet
                Exit Function
            End If
            nRet = cp530_rReg(hDevID, sRet, 215, msk)
            If nRet <> 0 Then
                hcp530_SyDecStop = nRet
                Exit Function
            Else
                msk = msk Or &H1000000
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet = 0 Then
                    ' The jump only skips to Next; the loop continues with the following axis.
                    GoTo SyDecStop_OK
                Else
                    hcp530_SyDecStop = nRet
                    Exit Function
                End If
            End If
        Else
            nRet = cp530_rReg(hDevID, sRet, 215, msk)
            If nRet <> 0 Then
                hcp530_SyDecStop = nRet
                Exit Function
            End If
            msk = msk And &HEFFFFFF
            nRet = cp530_wReg(hDevID, sRet, 151, msk)
            If nRet <> 0 Then
                hcp530_SyDecStop = nRet
                Exit Function
            End If

        End If

SyDecStop_OK:
    Next
    ' From here on only mask bits 4–7 remain in axis.
    axis = axis And &HF0
    ' Example: mask &H31 becomes &H30, and &H30 * 16 Or 7 gives &H307, selecting axes 4 and 5 in
    ' bits 8–9 of the group-4 command.
    sRet = (axis * 16 Or 7)
    nRet = cp530_wCmdW(hDevID, 4, sRet)
    If nRet <> 0 Then
        hcp530_SyDecStop = nRet
        Exit Function
    End If

    ' axis now holds only the high nibble, so this loop clears the flag on selected axes 4–7 only.
    For sRet = 0 To 7
        If axis And mskTbl(sRet) Then
            nRet = cp530_rReg(hDevID, sRet, 215, msk)
            If nRet <> 0 Then
                hcp530_SyDecStop = nRet
                Exit Function
            End If
            msk = msk And &HEFFFFFF
            nRet = cp530_wReg(hDevID, sRet, 151, msk)
            If nRet <> 0 Then
                hcp530_SyDecStop = nRet
                Exit Function
            End If

        End If
    Next
    hcp530_SyDecStop = nRet
End Function

''' <summary>
''' Same sequence as hcp530_SyDecStop, except that bit &amp;H80000 of register 156 is cleared on the
''' selected axes.
''' </summary>
Public Function hcp530_SyQuickStop(ByVal hDevID As Int32, ByVal axis As Int16) As Int32

    Dim nRet, msk As Int32
    Dim sRet As Int16
    Dim mskTbl(8) As Int16

    mskTbl(0) = 1
    mskTbl(1) = 2
    mskTbl(2) = 4
    mskTbl(3) = 8
    mskTbl(4) = 16
    mskTbl(5) = 32
    mskTbl(6) = 64
    mskTbl(7) = 128

    If axis <= 0 Or axis > 255 Then
        hcp530_SyQuickStop = 256
        Exit Function
    End If

    For sRet = 0 To 7

        If axis And mskTbl(sRet) Then
            nRet = cp530_rReg(hDevID, sRet, 220, msk)
            If nRet <> 0 Then
                hcp530_SyQuickStop = nRet
                Exit Function
            End If
            msk = msk And (Not &H80000)
            nRet = cp530_wReg(hDevID, sRet, 156, msk)
            If nRet <> 0 Then
                hcp530_SyQuickStop = nRet
                Exit Function
            End If
            nRet = cp530_rReg(hDevID, sRet, 215, msk)
            If nRet <> 0 Then
                hcp530_SyQuickStop = nRet
                Exit Function
            Else
                msk = msk Or &H1000000
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet = 0 Then
                    GoTo SyQuickStop_OK
                Else
                    hcp530_SyQuickStop = nRet
                    Exit Function
                End If
            End If
        Else
            nRet = cp530_rReg(hDevID, sRet, 215, msk)
            If nRet <> 0 Then
                hcp530_SyQuickStop = nRet
                Exit Function
            End If
            msk = msk And &HEFFFFFF
            nRet = cp530_wReg(hDevID, sRet, 151, msk)
            If nRet <> 0 Then
                hcp530_SyQuickStop = nRet
                Exit Function
            End If

        End If

SyQuickStop_OK:
    Next
    axis = axis And &HF0
    sRet = (axis * 16 Or 7)
    nRet = cp530_wCmdW(hDevID, 4, sRet)
    If nRet <> 0 Then
        hcp530_SyQuickStop = nRet
        Exit Function
    End If

    For sRet = 0 To 7
        If axis And mskTbl(sRet) Then
            nRet = cp530_rReg(hDevID, sRet, 215, msk)
            If nRet <> 0 Then
                hcp530_SyQuickStop = nRet
                Exit Function
            End If
            msk = msk And &HEFFFFFF
            nRet = cp530_wReg(hDevID, sRet, 151, msk)
            If nRet <> 0 Then
                hcp530_SyQuickStop = nRet
                Exit Function
            End If

        End If
    Next
    hcp530_SyQuickStop = nRet
End Function

''' <summary>
''' Starts motion with command 83. A mask confined to one group takes one group command; a mask
''' spanning both groups takes a per-axis sequence with flags in register 151.
''' </summary>
Public Function hcp530_AccStart(ByVal hDevID As Int32, ByVal axis As Int16) As Int32

    Dim nRet, msk As Int32
    Dim sRet As Int16
    Dim mskTbl(8) As Int16

    mskTbl(0) = 1
    mskTbl(1) = 2
    mskTbl(2) = 4
    mskTbl(3) = 8
    mskTbl(4) = 16
    mskTbl(5) = 32
    mskTbl(6) = 64
    mskTbl(7) = 128

    If axis <= 0 Or axis > 255 Then
        hcp530_AccStart = 256
        Exit Function
    End If

    If (axis And &HF0) = 0 Then

        ' Low-group only: mask &H05 gives &H553, with axes 0 and 2 in bits 8–11.
        sRet = (axis * 256 Or 83)
        nRet = cp530_wCmdW(hDevID, 0, sRet)

    ElseIf (axis And &HF) = 0 Then

        ' High-group only: the nibble already sits in bits 4–7, so multiplying by 16 moves it to
        ' bits 8–11; mask &H20 gives &H253.
        sRet = (axis * 16 Or 83)
        nRet = cp530_wCmdW(hDevID, 4, sRet)

    Else

        ' Mixed masks: each selected axis gets &H40000 set in register 151 and an individual
        ' command 83. Each unselected axis has that flag cleared by the &HFF3FFFF mask.
        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_AccStart = nRet
                    Exit Function
                End If
                msk = msk Or &H40000
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_AccStart = nRet
                    Exit Function
                End If
                nRet = cp530_wCmdW(hDevID, sRet, 83)
            Else
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_AccStart = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_AccStart = nRet
                    Exit Function
                End If

            End If

        Next
        axis = axis And &HF0

        ' Command 6 goes to group 4 with only the high-nibble axes selected, as in the sync-stop
        ' functions.
        sRet = (axis * 16 Or 6)
        nRet = cp530_wCmdW(hDevID, 4, sRet)
        If nRet <> 0 Then
            hcp530_AccStart = nRet
            Exit Function
        End If
        ' Clears the flag again only on selected axes 4–7; selected axes 0–3 keep &H40000 set.
        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_AccStart = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_AccStart = nRet
                    Exit Function
                End If

            End If
        Next
    End If
    hcp530_AccStart = nRet
End Function

''' <summary>
''' Same structure as hcp530_AccStart, with command 81 in place of 83.
''' </summary>
Public Function hcp530_CnstStartFH(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet, msk As Int32
    Dim sRet As Int16
    Dim mskTbl(8) As Int16

    mskTbl(0) = 1
    mskTbl(1) = 2
    mskTbl(2) = 4
    mskTbl(3) = 8
    mskTbl(4) = 16
    mskTbl(5) = 32
    mskTbl(6) = 64
    mskTbl(7) = 128

    If axis <= 0 Or axis > 255 Then
        hcp530_CnstStartFH = 256
        Exit Function
    End If

    If (axis And &HF0) = 0 Then

        sRet = (axis * 256 Or 81)
        nRet = cp530_wCmdW(hDevID, 0, sRet)

    ElseIf (axis And &HF) = 0 Then

        sRet = (axis * 16 Or 81)
        nRet = cp530_wCmdW(hDevID, 4, sRet)
    Else

        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFH = nRet
                    Exit Function
                End If
                msk = msk Or &H40000
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFH = nRet
                    Exit Function
                End If
                nRet = cp530_wCmdW(hDevID, sRet, 81)
            Else
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFH = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFH = nRet
                    Exit Function
                End If

            End If

        Next
        axis = axis And &HF0

        sRet = (axis * 16 Or 6)
        nRet = cp530_wCmdW(hDevID, 4, sRet)
        If nRet <> 0 Then
            hcp530_CnstStartFH = nRet
            Exit Function
        End If
        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFH = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFH = nRet
                    Exit Function
                End If

            End If
        Next
    End If
    hcp530_CnstStartFH = nRet
End Function

''' <summary>
''' Same structure as hcp530_AccStart, with command 80.
''' </summary>
Public Function hcp530_CnstStartFL(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet, msk As Int32
    Dim sRet As Int16
    Dim mskTbl(8) As Int16

    mskTbl(0) = 1
    mskTbl(1) = 2
    mskTbl(2) = 4
    mskTbl(3) = 8
    mskTbl(4) = 16
    mskTbl(5) = 32
    mskTbl(6) = 64
    mskTbl(7) = 128

    If axis <= 0 Or axis > 255 Then
        hcp530_CnstStartFL = 256
        Exit Function
    End If

    If (axis And &HF0) = 0 Then

        sRet = (axis * 256 Or 80)
        nRet = cp530_wCmdW(hDevID, 0, sRet)

    ElseIf (axis And &HF) = 0 Then

        sRet = (axis * 16 Or 80)
        nRet = cp530_wCmdW(hDevID, 4, sRet)
    Else

        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFL = nRet
                    Exit Function
                End If
                msk = msk Or &H40000
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFL = nRet
                    Exit Function
                End If
                nRet = cp530_wCmdW(hDevID, sRet, 80)
            Else
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFL = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFL = nRet
                    Exit Function
                End If

            End If

        Next
        axis = axis And &HF0

        sRet = (axis * 16 Or 6)
        nRet = cp530_wCmdW(hDevID, 4, sRet)
        If nRet <> 0 Then
            hcp530_CnstStartFL = nRet
            Exit Function
        End If
        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFL = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartFL = nRet
                    Exit Function
                End If

            End If
        Next
    End If
    hcp530_CnstStartFL = nRet
End Function

''' <summary>
''' Same structure as hcp530_AccStart, with command 82.
''' </summary>
Public Function hcp530_CnstStartByDec(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet, msk As Int32
    Dim sRet As Int16
    Dim mskTbl(8) As Int16

    mskTbl(0) = 1
    mskTbl(1) = 2
    mskTbl(2) = 4
    mskTbl(3) = 8
    mskTbl(4) = 16
    mskTbl(5) = 32
    mskTbl(6) = 64
    mskTbl(7) = 128

    If axis <= 0 Or axis > 255 Then
        hcp530_CnstStartByDec = 256
        Exit Function
    End If

    If (axis And &HF0) = 0 Then

        sRet = (axis * 256 Or 82)
        nRet = cp530_wCmdW(hDevID, 0, sRet)

    ElseIf (axis And &HF) = 0 Then

        sRet = (axis * 16 Or 82)
        nRet = cp530_wCmdW(hDevID, 4, sRet)
    Else

        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartByDec = nRet
                    Exit Function
                End If
                msk = msk Or &H40000
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartByDec = nRet
                    Exit Function
                End If
                nRet = cp530_wCmdW(hDevID, sRet, 82)
            Else
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartByDec = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartByDec = nRet
                    Exit Function
                End If

            End If

        Next
        axis = axis And &HF0

        sRet = (axis * 16 Or 6)
        nRet = cp530_wCmdW(hDevID, 4, sRet)
        If nRet <> 0 Then
            hcp530_CnstStartByDec = nRet
            Exit Function
        End If
        For sRet = 0 To 7
            If axis And mskTbl(sRet) Then
                nRet = cp530_rReg(hDevID, sRet, 215, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartByDec = nRet
                    Exit Function
                End If
                msk = msk And &HFF3FFFF
                nRet = cp530_wReg(hDevID, sRet, 151, msk)
                If nRet <> 0 Then
                    hcp530_CnstStartByDec = nRet
                    Exit Function
                End If

            End If
        Next
    End If
    hcp530_CnstStartByDec = nRet
End Function

''' <summary>
''' Command 24 with the usual mask routing; hcp530_PMOff sends the same command code.
''' </summary>
Public Function hcp530_SvOn(ByVal hDevID As Int32, ByVal axis As Int16) As Int32

    Dim nRet As Int32

    If axis <= 0 Or axis > 255 Then
        hcp530_SvOn = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 24 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_SvOn = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 24 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 24 Or (axis * 256))
    End If
    hcp530_SvOn = nRet
End Function

''' <summary>
''' Command 16 with the usual mask routing; hcp530_PMOn sends the same code, and DevOpen sends it to
''' each axis.
''' </summary>
Public Function hcp530_SvOff(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet As Int32

    If axis <= 0 Or axis > 255 Then
        hcp530_SvOff = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 16 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_SvOff = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 16 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 16 Or (axis * 256))
    End If
    hcp530_SvOff = nRet
End Function

''' <summary>
''' Command 25 with the usual mask routing.
''' </summary>
Public Function hcp530_SvResetOn(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet As Int32

    If axis <= 0 Or axis > 255 Then
        hcp530_SvResetOn = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 25 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_SvResetOn = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 25 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 25 Or (axis * 256))
    End If
    hcp530_SvResetOn = nRet

End Function

''' <summary>
''' Command 17 with the usual mask routing; DevOpen also sends it to each axis.
''' </summary>
Public Function hcp530_SvResetOff(ByVal hDevID As Int32, ByVal axis As Int16) As Int32
    Dim nRet As Int32

    If axis <= 0 Or axis > 255 Then
        hcp530_SvResetOff = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 17 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_SvResetOff = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 17 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 17 Or (axis * 256))
    End If
    hcp530_SvResetOff = nRet
End Function

''' <summary>
''' Sends command 16, which is the same word hcp530_SvOff builds.
''' </summary>
Public Function hcp530_PMOn(ByVal hDevID As Int32, ByVal axis As Int16) As Int32

    Dim nRet As Int32

    If axis <= 0 Or axis > 255 Then
        hcp530_PMOn = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 16 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_PMOn = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 16 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 16 Or (axis * 256))
    End If
    hcp530_PMOn = nRet
End Function

''' <summary>
''' Sends command 24, which is the same word hcp530_SvOn builds.
''' </summary>
Public Function hcp530_PMOff(ByVal hDevID As Int32, ByVal axis As Int16) As Int32

    Dim nRet As Int32

    If axis <= 0 Or axis > 255 Then
        hcp530_PMOff = 256
        Exit Function
    End If
    If axis And &HF0 Then
        If axis And &HF Then
            nRet = cp530_wCmdW(hDevID, 0, 24 Or (axis And &HF) * 256)
            If nRet <> 0 Then
                hcp530_PMOff = nRet
                Exit Function
            End If
        End If
        nRet = cp530_wCmdW(hDevID, 4, 24 Or (axis And &HF0) * 16)
    Else
        nRet = cp530_wCmdW(hDevID, 0, 24 Or (axis * 256))
    End If
    hcp530_PMOff = nRet
End Function

''' <summary>
''' Computes a value for hcp530_SetAccRate from a time, the speeds fh and fl, and the flags pro and
''' s, without touching the device. It returns 256 for rejected inputs or results and 0 otherwise.
''' </summary>
Public Function hcp530_CalAccRate(ByRef rate As Int32, ByVal dwtime As Int32, _
                                ByVal fh As Int32, ByVal fl As Int32, _
                                ByVal pro As Int16, ByVal s As Int16) As Int32
    Dim dRate, dTime As Double

    If fh = 0 Then
        hcp530_CalAccRate = 256
        Exit Function
    End If
    If fl = 0 Then
        hcp530_CalAccRate = 256
        Exit Function
    End If
    ' fh must exceed fl, so the speed difference in the formulas below is positive.
    If fh <= fl Then
        hcp530_CalAccRate = 256
        Exit Function
    End If
    If dwtime = 0 Then
        hcp530_CalAccRate = 256
        Exit Function
    End If
    ' dwtime is divided by 1000 before use; a negative dwtime makes rate negative, and it is
    ' rejected below.
    dTime = dwtime / 1000
    ' When s is nonzero, 2 * s is added to the speed difference and the 4.9152e6 factor is used;
    ' pro is then ignored.
    If s <> 0 Then
        dRate = dTime / Math.Abs(fh - fl + 2 * s)
        dRate = 4.9152 * 10 ^ 6 * dRate - 1
        ' CInt rounds to the nearest integer, taking halves to even, and throws OverflowException
        ' if the value is outside the Int32 range.
        rate = CInt(dRate)
    ElseIf pro <> 0 Then
        dRate = dTime / Math.Abs(fh - fl)
        dRate = 2.4576 * 10 ^ 6 * dRate - 1
        rate = CInt(dRate)
    Else
        ' Same example with pro and s both zero: 0.1 / 1800 * 4.9152e6 - 1 = 272.07, so rate is
        ' 272.
        dRate = dTime / Math.Abs(fh - fl)
        dRate = 4.9152 * 10 ^ 6 * dRate - 1
        rate = CInt(dRate)
    End If
    ' rate is already written when it is rejected here, so the caller receives the
    ' out-of-range value together with 256.
    If rate > 65535 Or rate <= 0 Then
        hcp530_CalAccRate = 256
        Exit Function
    End If
    hcp530_CalAccRate = 0
End Function

End Module
