' Opens the board with board ID 0 among the devices the hcp530 library reports, storing its handle
' in hDeviceID and its info in gHpcDevInfo2; every failure shows a message box and returns a
' nonzero code.
Option Strict Off
Option Explicit On

Imports hicpd530
Module spc53003Module
	
    Public hDeviceID As Integer
    Public gHpcDevInfo2 As HPCDEVICEINFO
    Public gCnt As Integer
    Public gStart As Short
    Public Const CNTMAX As Short = 16

    Public gHpcDevInfo(CNTMAX) As HPCDEVICEINFO
    Public Function IniDev() As Integer
        Dim ret As Integer
        Dim i As Short

        ret = cp530l1a.hcp530_GetDevInfo(gCnt, gHpcDevInfo(0))
        If ret Then
            MessageBox.Show("デバイス情報が取得できません" & vbCrLf & _
                            "戻り値：" & Hex(ret))
            IniDev = ret
            Exit Function
        End If

        gHpcDevInfo2.dwBoardID = 1
        For i = 0 To gCnt - 1
            If gHpcDevInfo(i).dwBoardID = 0 Then
                gHpcDevInfo2 = gHpcDevInfo(i)
                Exit For
            Else
                gHpcDevInfo2.dwBoardID = gHpcDevInfo(i).dwBoardID
            End If
        Next
        ' Nonzero means no entry had ID 0: it holds the last ID seen, or the seed 1 when gCnt is
        ' 0.
        If gHpcDevInfo2.dwBoardID <> 0 Then
            MessageBox.Show("ボードID = 0 のボードが装着されていません.")
            IniDev = 4096
            Exit Function
        End If

        ret = cp530l1a.hcp530_DevOpen(hDeviceID, gHpcDevInfo2)
        If ret Then
            MessageBox.Show("デバイスオープンできません." & vbCrLf & _
                            "戻り値：" & Hex(ret))
        End If
        ' Zero means the device opened.
        IniDev = ret
    End Function
End Module
