<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgDev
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblDev As System.Windows.Forms.Label
    Friend WithEvents LblHndl As System.Windows.Forms.Label
    Friend WithEvents BtnDevCls As System.Windows.Forms.Button
    Friend WithEvents BtnDevOpn As System.Windows.Forms.Button
    Friend WithEvents CmbID As System.Windows.Forms.ComboBox
    Friend WithEvents BtnDevInf As System.Windows.Forms.Button
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblDev = New System.Windows.Forms.Label
        Me.LblHndl = New System.Windows.Forms.Label
        Me.BtnDevCls = New System.Windows.Forms.Button
        Me.BtnDevOpn = New System.Windows.Forms.Button
        Me.CmbID = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnDevInf = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LblDev
        '
        Me.LblDev.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblDev.Location = New System.Drawing.Point(288, 128)
        Me.LblDev.Name = "LblDev"
        Me.LblDev.Size = New System.Drawing.Size(216, 168)
        Me.LblDev.TabIndex = 13
        '
        'LblHndl
        '
        Me.LblHndl.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblHndl.Location = New System.Drawing.Point(288, 48)
        Me.LblHndl.Name = "LblHndl"
        Me.LblHndl.Size = New System.Drawing.Size(216, 24)
        Me.LblHndl.TabIndex = 12
        '
        'BtnDevCls
        '
        Me.BtnDevCls.Enabled = False
        Me.BtnDevCls.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDevCls.Location = New System.Drawing.Point(280, 88)
        Me.BtnDevCls.Name = "BtnDevCls"
        Me.BtnDevCls.Size = New System.Drawing.Size(224, 24)
        Me.BtnDevCls.TabIndex = 11
        Me.BtnDevCls.Text = "デバイスクローズ"
        '
        'BtnDevOpn
        '
        Me.BtnDevOpn.Enabled = False
        Me.BtnDevOpn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDevOpn.Location = New System.Drawing.Point(280, 16)
        Me.BtnDevOpn.Name = "BtnDevOpn"
        Me.BtnDevOpn.Size = New System.Drawing.Size(224, 24)
        Me.BtnDevOpn.TabIndex = 10
        Me.BtnDevOpn.Text = "デバイスオープン"
        '
        'CmbID
        '
        Me.CmbID.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbID.Location = New System.Drawing.Point(144, 64)
        Me.CmbID.Name = "CmbID"
        Me.CmbID.Size = New System.Drawing.Size(40, 23)
        Me.CmbID.TabIndex = 9
        Me.CmbID.Text = "ComboBox1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ボードID選択"
        '
        'BtnDevInf
        '
        Me.BtnDevInf.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDevInf.Location = New System.Drawing.Point(24, 16)
        Me.BtnDevInf.Name = "BtnDevInf"
        Me.BtnDevInf.Size = New System.Drawing.Size(160, 24)
        Me.BtnDevInf.TabIndex = 7
        Me.BtnDevInf.Text = "ボードID取得"
        '
        'DlgDev
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 15)
        Me.ClientSize = New System.Drawing.Size(536, 333)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblDev, Me.LblHndl, Me.BtnDevCls, Me.BtnDevOpn, Me.CmbID, Me.Label1, Me.BtnDevInf})
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "DlgDev"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "デバイスオープン/クローズ"
        Me.ResumeLayout(False)

    End Sub

End Class
