Imports System.Diagnostics
Imports System.Threading

' フォームを使うテストは一つずつ、同じスレッドで実行する
<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

'=======================================================
' テスト共通：毎回 ID 0 の模擬ボード１枚から始め、終わったら画面をすべて閉じる
'=======================================================
Public MustInherit Class BoardTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one. It closes any
    ''' handle the previous test left in hDeviceID, ignoring the result because there may be none.
    ''' It then replaces the shared Boards list, so neither the HICPD530_BOARDS setting nor boards
    ''' added by earlier tests carry over.
    ''' </summary>
    Public Sub New()
        hcp530_DevClose(hDeviceID)
        Boards.Clear()
        Boards.Add(New SimBoard(0))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' 画面を閉じると新しいメニューが開くので、無くなるまで閉じる
        Do While Application.OpenForms.Count > 0
            ' Indexes 0 each time instead of walking the collection, because each Close removes a
            ' form and may add a new menu while the loop runs.
            Application.OpenForms(0).Close()
        Loop
    End Sub

    ' 条件が成り立つまでメッセージを処理する（最大３秒）
    Protected Shared Function Pump(ByVal cond As Func(Of Boolean)) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' Returns at once if the condition already holds. Otherwise DoEvents lets pending window
        ' messages run between 10 ms sleeps, and returning False after 3000 ms lets the caller's
        ' assert report a timeout instead of hanging.
        Do Until cond()
            If sw.ElapsedMilliseconds > 3000 Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' ボードのレジスタ n を読む
    Protected Shared Function Reg(ByVal axis As Short, ByVal n As Short) As Integer
        Dim v As Integer
        ' Command 192 + n is the register read, so counter 1 (n = 35) sends 227.
        Assert.Equal(0, cp530_rReg(hDeviceID, axis, 192 + n, v))
        Return v
    End Function

    Protected Shared Function Port(ByVal no As Byte) As Byte
        Dim v As Byte
        Assert.Equal(0, cp530_rPortB(hDeviceID, no, v))
        Return v
    End Function

    ' action の間に出たメッセージ（モーダルの画面）を閉じ、出たかどうかを返す
    Protected Shared Function Dismiss(ByVal action As Action) As Boolean
        Dim shown As Boolean
        ' The Windows Forms timer ticks on this thread, so it still runs while action waits inside
        ' a modal loop. Every 50 ms it closes each modal form, which lets action return.
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                   shown = True
                                   f.Close()
                               Next
                           End Sub
        t.Start()
        action()
        t.Dispose()
        Return shown
    End Function

    ' メニューと同じく IniDev でボードを開いてから画面を表示する
    Protected Shared Function Open(Of T As {Form, New})() As T
        Dim f As New T
        ' A nonzero IniDev result fails the test after the form is built but before it is shown.
        Assert.Equal(0, IniDev())
        f.Show()
        Return f
    End Function

End Class
