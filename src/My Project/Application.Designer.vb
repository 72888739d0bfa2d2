'------------------------------------------------------------------------------
' My.Application : メインフォームは DlgInx、すべてのフォームが閉じたら終了
'------------------------------------------------------------------------------
Namespace My

    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.spc53003.DlgInx
        End Sub

    End Class

End Namespace
