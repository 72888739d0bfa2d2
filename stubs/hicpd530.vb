'=======================================================
' hicpd530 : ボードドライバの代用品（模擬ボード）
'
' 実ボードとそのドライバの代わりに、ボードをメモリ上で模擬する。
' ボードは環境変数 HICPD530_BOARDS（ボードIDのカンマ区切り、1枚1ID）で決まる。
' 未設定のときはボードID 0 のボード1枚、空のときはボード無し。
' 位置・速度・ステータスは模擬ボード自身の状態から、経過時間に応じて求める。
'=======================================================
Imports System.Diagnostics
Imports System.Runtime.CompilerServices

''' <summary>
''' Keeps every board in memory as a SimBoard whose eight SimAxis objects hold a register array and
''' motion flags. Each handle from cp530_OpenDevice maps to one of the shared Boards entries, so
''' every handle on the same board sees the same state. Each call that reads or writes through a
''' handle goes through Brd, which advances all axes to the current Stopwatch timestamp, so
''' positions move only as real time passes between calls. cp530_wCmdW splits the command word into
''' a code and an axis list; SimBoard.Command picks the axes to start, stop or change, and Run
''' prepares the starting ones and scales interpolating axes by their share of the longest move. An
''' axis ends on using up its remaining pulses, or with an error on alarm or a limit input in its
''' direction, which also ends its still-moving interpolation partners.
''' </summary>
Public Module hicpd530

    ' 代用品自身のエラーコード
    Private Const ERR_HANDLE As Int32 = 1     ' 開いていないハンドル
    Private Const ERR_NODEV As Int32 = 2      ' 該当ボード無し
    Private Const ERR_CMD As Int32 = 3        ' 未知のコマンド
    Private Const ERR_AXIS As Int32 = 4       ' 無い軸

    Public Structure HPCDEVICEINFO
        Public nBusNumber As Int32
        Public nDeviceNumber As Int32
        Public dwIoPortAddress As Int32
        Public dwIrqNo As Int32
        Public dwNumber As Int32
        Public dwBoardID As Int32
    End Structure

    '-------------------------------------------------------------
    '   模擬ボードの１軸
    '-------------------------------------------------------------
    Public Class SimAxis
        Public PlusEls As Boolean          ' +ELS入力
        Public MinusEls As Boolean         ' -ELS入力
        Public Alarm As Boolean            ' SVALM入力
        Friend Reg(63) As Int32            ' レジスタ（0:移動量 1:FL 2:FH 7:モード 23:動作モード 35:カウンタ1 50:エラー 51:イベント 53:速度）
        Friend ServoOn, Moving, Waiting, Ended, ErrEnd As Boolean
        Friend StartCmd, Dir As Int32
        Friend Speed, Remain, Frac As Double
        Friend Last As Long
        Friend Group As List(Of SimAxis)   ' 補間で一緒に動く軸

        ' 動作開始の準備（移動方向と残りパルス）
        Friend Sub Prepare(ByVal now As Long)
            Dim m As Int32 = Reg(7) And &H7F
            Waiting = False : Ended = False : ErrEnd = False
            Reg(50) = 0 : Reg(51) = 0
            Speed = If(StartCmd = 80, Reg(1), Reg(2))
            Frac = 0 : Last = now : Moving = True : Group = Nothing
            If (m >= &H40 And m <= &H4F) Or (m >= &H60 And m <= &H6F) Then
                ' 位置決め・補間：レジスタ0 だけ移動
                Dir = Math.Sign(Reg(0)) : Remain = Math.Abs(CDbl(Reg(0)))
            ElseIf m >= &H10 And m <= &H1F Then
                ' 原点復帰：原点センサは位置0
                Dir = -Math.Sign(Reg(35)) : Remain = Math.Abs(CDbl(Reg(35)))
            Else
                ' 連続動作：停止まで（bit3 で－方向）
                Dir = If((m And 8) <> 0, -1, 1) : Remain = Double.PositiveInfinity
            End If
        End Sub

        ' 経過時間だけ位置を進める
        Friend Sub Update(ByVal now As Long)
            Dim n As Double
            If Not Moving Then Exit Sub
            Frac += Speed * (now - Last) / Stopwatch.Frequency
            Last = now
            If Alarm Then
                Finish(True, &H80)
            ElseIf Dir > 0 And PlusEls Then
                Finish(True, &H20)
            ElseIf Dir < 0 And MinusEls Then
                Finish(True, &H40)
            Else
                n = Math.Min(Math.Floor(Frac), Remain)
                Frac -= n : Remain -= n
                Reg(35) += Dir * CInt(n)
                If Remain <= 0 Then Finish(False, 0)
            End If
        End Sub

        ' 動作終了（正常停止はイベントbit0、異常停止はエラー要因）。異常停止は補間中の軸も止める
        Friend Sub Finish(ByVal isErr As Boolean, ByVal bits As Int32)
            Moving = False : Waiting = False
            Reg(53) = 0
            Ended = True : ErrEnd = isErr
            Reg(50) = Reg(50) Or bits
            If Not isErr Then Reg(51) = Reg(51) Or 1
            If Group Is Nothing Or Not isErr Then Exit Sub
            For Each g As SimAxis In Group
                If g.Moving Then g.Finish(isErr, 0)
            Next
        End Sub
    End Class

    '-------------------------------------------------------------
    '   模擬ボード（8軸、ボードコード &H578A）
    '-------------------------------------------------------------
    Public Class SimBoard
        Public BoardID As Int32
        Public BoardCode As Int16 = &H578A
        Public Axes(7) As SimAxis
        Friend Ports(255) As Byte

        Public Sub New(ByVal id As Int32)
            BoardID = id
            For i As Int32 = 0 To 7
                Axes(i) = New SimAxis
            Next
        End Sub

        Friend Sub Update()
            Dim now As Long = Stopwatch.GetTimestamp()
            For Each a As SimAxis In Axes
                a.Update(now)
            Next
        End Sub

        ' 動作開始。補間モードの軸は先頭軸の速度で同時に到着させる
        Friend Sub Run(ByVal axs As List(Of SimAxis))
            Dim now As Long = Stopwatch.GetTimestamp()
            Dim grp As New List(Of SimAxis)
            Dim longest, fh As Double
            For Each a As SimAxis In axs
                a.Prepare(now)
                If (a.Reg(7) And &H70) = &H60 Then
                    grp.Add(a)
                    longest = Math.Max(longest, a.Remain)
                End If
            Next
            If grp.Count > 0 Then fh = grp(0).Speed
            For Each a As SimAxis In grp
                a.Group = grp
                If longest > 0 Then a.Speed = fh * a.Remain / longest
            Next
            For Each a As SimAxis In axs
                a.Reg(53) = CInt(a.Speed)
                a.Update(now)
            Next
        End Sub

        Friend Function Command(ByVal code As Int32, ByVal axs As List(Of SimAxis)) As Int32
            Dim go As New List(Of SimAxis)
            Select Case code
                Case 80 To 83
                    ' 動作モードbit18 の軸は同時スタート待ち
                    For Each a As SimAxis In axs
                        a.StartCmd = code
                        If (a.Reg(23) And &H40000) <> 0 Then a.Waiting = True Else go.Add(a)
                    Next
                Case 6
                    For Each a As SimAxis In Axes
                        If a.Waiting Then go.Add(a)
                    Next
                Case 73, 74, 5
                    For Each a As SimAxis In axs
                        If a.Moving Then a.Finish(code = 5, 0)
                        a.Waiting = False
                    Next
                Case 7
                    For Each a As SimAxis In Axes
                        If a.Moving And (a.Reg(23) And &H1000000) <> 0 Then a.Finish(False, 0)
                    Next
                Case 24, 16
                    For Each a As SimAxis In axs
                        a.ServoOn = (code = 24)
                    Next
                Case 25, 17, 4
                Case Else
                    Return ERR_CMD
            End Select
            Run(go)
            Return 0
        End Function
    End Class

    ' 装着ボード
    Public Boards As List(Of SimBoard) = LoadBoards()
    Private Opened As New Dictionary(Of Int32, SimBoard)
    Private NextHandle As Int32 = 0

    Private Function LoadBoards() As List(Of SimBoard)
        Dim s As String = Environment.GetEnvironmentVariable("HICPD530_BOARDS")
        Dim l As New List(Of SimBoard)
        If s Is Nothing Then s = "0"
        For Each t As String In s.Split(","c)
            If t.Trim() <> "" Then l.Add(New SimBoard(CInt(t)))
        Next
        Return l
    End Function

    ' ハンドルからボードを求め、位置を現在時刻まで進める
    Private Function Brd(ByVal hDevID As Int32) As SimBoard
        Dim b As SimBoard = Nothing
        If Opened.TryGetValue(hDevID, b) Then b.Update()
        Return b
    End Function

    Public Function cp530_GetDeviceCount(ByRef pDeviceCount As Int32) As Int32
        pDeviceCount = Boards.Count
        Return 0
    End Function

    ' count 個のデバイス情報を pDeviceInfo から続く領域に書く
    Public Function cp530_GetDeviceInfo(ByVal count As Int32, ByRef pDeviceInfo As HPCDEVICEINFO) As Int32
        Dim d As HPCDEVICEINFO
        For i As Int32 = 0 To Math.Min(count, Boards.Count) - 1
            d.nBusNumber = 2
            d.nDeviceNumber = 8 + i
            d.dwIoPortAddress = &HE000 + &H100 * i
            d.dwIrqNo = 10 + i
            d.dwNumber = i
            d.dwBoardID = Boards(i).BoardID
            Unsafe.Add(pDeviceInfo, i) = d
        Next
        Return 0
    End Function

    Public Function cp530_OpenDevice(ByRef hDevID As Int32, ByRef DevInfo As HPCDEVICEINFO) As Int32
        Dim i As Int32 = DevInfo.dwNumber
        If i < 0 Or i >= Boards.Count Then Return ERR_NODEV
        If Boards(i).BoardID <> DevInfo.dwBoardID Then Return ERR_NODEV
        NextHandle += 1
        Opened(NextHandle) = Boards(i)
        hDevID = NextHandle
        Return 0
    End Function

    Public Function cp530_CloseDevice(ByVal hDevID As Int32) As Int32
        If Opened.Remove(hDevID) Then Return 0
        Return ERR_HANDLE
    End Function

    Public Function cp530_GetBoardCode(ByVal hDevID As Int32, ByRef wBcode As Int16) As Int32
        Dim b As SimBoard = Brd(hDevID)
        If b Is Nothing Then Return ERR_HANDLE
        wBcode = b.BoardCode
        Return 0
    End Function

    ' 下位バイトがコマンド、bit8-11 が軸選択（0 で軸0-3、4 で軸4-7）、選択無しは指定軸
    Public Function cp530_wCmdW(ByVal hDevID As Int32, ByVal axis As Int16, ByVal cmd As Int16) As Int32
        Dim b As SimBoard = Brd(hDevID)
        Dim axs As New List(Of SimAxis)
        Dim sel As Int32 = (cmd >> 8) And &HF
        If b Is Nothing Then Return ERR_HANDLE
        If sel = 0 Then
            If axis >= 0 And axis <= 7 Then axs.Add(b.Axes(axis))
        Else
            For i As Int32 = 0 To 3
                If (sel And (1 << i)) <> 0 Then axs.Add(b.Axes(If(axis >= 4, 4, 0) + i))
            Next
        End If
        Return b.Command(cmd And &HFF, axs)
    End Function

    Public Function cp530_rMstsW(ByVal hDevID As Int32, ByVal axis As Int16, ByRef sts As Int16) As Int32
        Dim b As SimBoard = Brd(hDevID)
        If b Is Nothing Then Return ERR_HANDLE
        sts = 0
        If axis < 0 Or axis > 7 Then Return 0
        If b.Axes(axis).Ended Then sts = &H20
        If b.Axes(axis).ErrEnd Then sts = sts Or &H10
        Return 0
    End Function

    Public Function cp530_rSstsW(ByVal hDevID As Int32, ByVal axis As Int16, ByRef sts As Int16) As Int32
        Dim b As SimBoard = Brd(hDevID)
        Dim a As SimAxis
        If b Is Nothing Then Return ERR_HANDLE
        sts = 0
        If axis < 0 Or axis > 7 Then Return 0
        a = b.Axes(axis)
        If a.ServoOn Then sts = sts Or &H1
        If a.Alarm Then sts = sts Or &H800
        If a.PlusEls Then sts = sts Or &H1000
        If a.MinusEls Then sts = sts Or &H2000
        If a.Reg(35) = 0 Then sts = sts Or &H4000
        Return 0
    End Function

    ' コマンド 128+n でレジスタ n に書く
    Public Function cp530_wReg(ByVal hDevID As Int32, ByVal axis As Int16, ByVal cmd As Int16, ByVal data As Int32) As Int32
        Dim b As SimBoard = Brd(hDevID)
        If b Is Nothing Then Return ERR_HANDLE
        If cmd < 128 Or cmd > 191 Then Return ERR_CMD
        If axis < 0 Or axis > 7 Then Return ERR_AXIS
        b.Axes(axis).Reg(cmd - 128) = data
        Return 0
    End Function

    ' コマンド 192+n でレジスタ n を読む
    Public Function cp530_rReg(ByVal hDevID As Int32, ByVal axis As Int16, ByVal cmd As Int16, ByRef data As Int32) As Int32
        Dim b As SimBoard = Brd(hDevID)
        If b Is Nothing Then Return ERR_HANDLE
        If cmd < 192 Or cmd > 255 Then Return ERR_CMD
        data = 0
        If axis >= 0 And axis <= 7 Then data = b.Axes(axis).Reg(cmd - 192)
        Return 0
    End Function

    Public Function cp530_wPortB(ByVal hDevID As Int32, ByVal port As Byte, ByVal data As Byte) As Int32
        Dim b As SimBoard = Brd(hDevID)
        If b Is Nothing Then Return ERR_HANDLE
        b.Ports(port) = data
        Return 0
    End Function

    Public Function cp530_rPortB(ByVal hDevID As Int32, ByVal port As Byte, ByRef data As Byte) As Int32
        Dim b As SimBoard = Brd(hDevID)
        If b Is Nothing Then Return ERR_HANDLE
        data = b.Ports(port)
        Return 0
    End Function

End Module
