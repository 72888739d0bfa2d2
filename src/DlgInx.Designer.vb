<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgInx
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnDev As System.Windows.Forms.Button
    Friend WithEvents BtnOrg As System.Windows.Forms.Button
    Friend WithEvents BtnPos As System.Windows.Forms.Button
    Friend WithEvents BtnLin As System.Windows.Forms.Button
    Friend WithEvents BtnEnd As System.Windows.Forms.Button
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnDev = New System.Windows.Forms.Button
        Me.BtnOrg = New System.Windows.Forms.Button
        Me.BtnPos = New System.Windows.Forms.Button
        Me.BtnLin = New System.Windows.Forms.Button
        Me.BtnEnd = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BtnDev
        '
        Me.BtnDev.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDev.Location = New System.Drawing.Point(24, 16)
        Me.BtnDev.Name = "BtnDev"
        Me.BtnDev.Size = New System.Drawing.Size(224, 24)
        Me.BtnDev.TabIndex = 0
        Me.BtnDev.Text = "デバイスオープン/クローズ"
        '
        'BtnOrg
        '
        Me.BtnOrg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOrg.Location = New System.Drawing.Point(24, 56)
        Me.BtnOrg.Name = "BtnOrg"
        Me.BtnOrg.Size = New System.Drawing.Size(224, 24)
        Me.BtnOrg.TabIndex = 1
        Me.BtnOrg.Text = "Ｘ軸原点復帰動作"
        '
        'BtnPos
        '
        Me.BtnPos.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPos.Location = New System.Drawing.Point(24, 96)
        Me.BtnPos.Name = "BtnPos"
        Me.BtnPos.Size = New System.Drawing.Size(224, 24)
        Me.BtnPos.TabIndex = 2
        Me.BtnPos.Text = "Ｘ軸位置決め動作"
        '
        'BtnLin
        '
        Me.BtnLin.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnLin.Location = New System.Drawing.Point(24, 136)
        Me.BtnLin.Name = "BtnLin"
        Me.BtnLin.Size = New System.Drawing.Size(224, 24)
        Me.BtnLin.TabIndex = 3
        Me.BtnLin.Text = "ＸＹ軸直線補間動作"
        '
        'BtnEnd
        '
        Me.BtnEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd.Location = New System.Drawing.Point(24, 192)
        Me.BtnEnd.Name = "BtnEnd"
        Me.BtnEnd.Size = New System.Drawing.Size(224, 24)
        Me.BtnEnd.TabIndex = 4
        Me.BtnEnd.Text = "終了"
        '
        'DlgInx
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 15)
        Me.ClientSize = New System.Drawing.Size(272, 233)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnDev, Me.BtnOrg, Me.BtnPos, Me.BtnLin, Me.BtnEnd})
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "DlgInx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メニュー"
        Me.ResumeLayout(False)

    End Sub

End Class
