<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgOrg
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PnlSvon = New System.Windows.Forms.Panel
        Me.OptXsvon1 = New System.Windows.Forms.RadioButton
        Me.OptXsvon0 = New System.Windows.Forms.RadioButton
        Me.PnlOls = New System.Windows.Forms.Panel
        Me.OptXols1 = New System.Windows.Forms.RadioButton
        Me.OptXols0 = New System.Windows.Forms.RadioButton
        Me.PnlAlm = New System.Windows.Forms.Panel
        Me.OptXalm1 = New System.Windows.Forms.RadioButton
        Me.OptXalm0 = New System.Windows.Forms.RadioButton
        Me.PnlEls = New System.Windows.Forms.Panel
        Me.OptXels1 = New System.Windows.Forms.RadioButton
        Me.OptXels0 = New System.Windows.Forms.RadioButton
        Me.LblXerr = New System.Windows.Forms.Label
        Me.LblXint = New System.Windows.Forms.Label
        Me.LblXspd = New System.Windows.Forms.Label
        Me.LblXpos = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxtFH = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.BtnStp = New System.Windows.Forms.Button
        Me.LblSvon = New System.Windows.Forms.Label
        Me.LblOls = New System.Windows.Forms.Label
        Me.LblAlm = New System.Windows.Forms.Label
        Me.LblMel = New System.Windows.Forms.Label
        Me.LblPel = New System.Windows.Forms.Label
        Me.LblXsvon = New System.Windows.Forms.Label
        Me.LblXols = New System.Windows.Forms.Label
        Me.LblXalm = New System.Windows.Forms.Label
        Me.LblXmel = New System.Windows.Forms.Label
        Me.LblXpel = New System.Windows.Forms.Label
        Me.BtnOrg2 = New System.Windows.Forms.Button
        Me.BtnOrg1 = New System.Windows.Forms.Button
        Me.BtnOrg0 = New System.Windows.Forms.Button
        Me.OrgStsTmr = New System.Windows.Forms.Timer(Me.components)
        Me.PnlSvon.SuspendLayout()
        Me.PnlOls.SuspendLayout()
        Me.PnlAlm.SuspendLayout()
        Me.PnlEls.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlSvon
        '
        Me.PnlSvon.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXsvon1, Me.OptXsvon0})
        Me.PnlSvon.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PnlSvon.Location = New System.Drawing.Point(288, 176)
        Me.PnlSvon.Name = "PnlSvon"
        Me.PnlSvon.Size = New System.Drawing.Size(105, 25)
        Me.PnlSvon.TabIndex = 72
        '
        'OptXsvon1
        '
        Me.OptXsvon1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXsvon1.Location = New System.Drawing.Point(8, 0)
        Me.OptXsvon1.Name = "OptXsvon1"
        Me.OptXsvon1.Size = New System.Drawing.Size(41, 25)
        Me.OptXsvon1.TabIndex = 1
        Me.OptXsvon1.Text = "ON"
        Me.OptXsvon1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXsvon0
        '
        Me.OptXsvon0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXsvon0.Location = New System.Drawing.Point(56, 0)
        Me.OptXsvon0.Name = "OptXsvon0"
        Me.OptXsvon0.Size = New System.Drawing.Size(41, 25)
        Me.OptXsvon0.TabIndex = 0
        Me.OptXsvon0.Text = "OFF"
        Me.OptXsvon0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlOls
        '
        Me.PnlOls.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXols1, Me.OptXols0})
        Me.PnlOls.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PnlOls.Location = New System.Drawing.Point(288, 112)
        Me.PnlOls.Name = "PnlOls"
        Me.PnlOls.Size = New System.Drawing.Size(105, 25)
        Me.PnlOls.TabIndex = 71
        '
        'OptXols1
        '
        Me.OptXols1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXols1.Location = New System.Drawing.Point(8, 0)
        Me.OptXols1.Name = "OptXols1"
        Me.OptXols1.Size = New System.Drawing.Size(41, 25)
        Me.OptXols1.TabIndex = 1
        Me.OptXols1.Text = "A接"
        Me.OptXols1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXols0
        '
        Me.OptXols0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXols0.Location = New System.Drawing.Point(56, 0)
        Me.OptXols0.Name = "OptXols0"
        Me.OptXols0.Size = New System.Drawing.Size(41, 25)
        Me.OptXols0.TabIndex = 0
        Me.OptXols0.Text = "B接"
        Me.OptXols0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlAlm
        '
        Me.PnlAlm.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXalm1, Me.OptXalm0})
        Me.PnlAlm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PnlAlm.Location = New System.Drawing.Point(288, 80)
        Me.PnlAlm.Name = "PnlAlm"
        Me.PnlAlm.Size = New System.Drawing.Size(105, 25)
        Me.PnlAlm.TabIndex = 70
        '
        'OptXalm1
        '
        Me.OptXalm1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXalm1.Location = New System.Drawing.Point(8, 0)
        Me.OptXalm1.Name = "OptXalm1"
        Me.OptXalm1.Size = New System.Drawing.Size(41, 25)
        Me.OptXalm1.TabIndex = 1
        Me.OptXalm1.Text = "A接"
        Me.OptXalm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXalm0
        '
        Me.OptXalm0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXalm0.Location = New System.Drawing.Point(56, 0)
        Me.OptXalm0.Name = "OptXalm0"
        Me.OptXalm0.Size = New System.Drawing.Size(41, 25)
        Me.OptXalm0.TabIndex = 0
        Me.OptXalm0.Text = "B接"
        Me.OptXalm0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlEls
        '
        Me.PnlEls.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXels1, Me.OptXels0})
        Me.PnlEls.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PnlEls.Location = New System.Drawing.Point(288, 16)
        Me.PnlEls.Name = "PnlEls"
        Me.PnlEls.Size = New System.Drawing.Size(105, 25)
        Me.PnlEls.TabIndex = 69
        '
        'OptXels1
        '
        Me.OptXels1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXels1.Location = New System.Drawing.Point(8, 0)
        Me.OptXels1.Name = "OptXels1"
        Me.OptXels1.Size = New System.Drawing.Size(41, 25)
        Me.OptXels1.TabIndex = 1
        Me.OptXels1.Text = "A接"
        Me.OptXels1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXels0
        '
        Me.OptXels0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXels0.Location = New System.Drawing.Point(56, 0)
        Me.OptXels0.Name = "OptXels0"
        Me.OptXels0.Size = New System.Drawing.Size(41, 25)
        Me.OptXels0.TabIndex = 0
        Me.OptXels0.Text = "B接"
        Me.OptXels0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblXerr
        '
        Me.LblXerr.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXerr.Location = New System.Drawing.Point(16, 320)
        Me.LblXerr.Name = "LblXerr"
        Me.LblXerr.Size = New System.Drawing.Size(185, 25)
        Me.LblXerr.TabIndex = 68
        '
        'LblXint
        '
        Me.LblXint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXint.Location = New System.Drawing.Point(16, 288)
        Me.LblXint.Name = "LblXint"
        Me.LblXint.Size = New System.Drawing.Size(185, 25)
        Me.LblXint.TabIndex = 67
        '
        'LblXspd
        '
        Me.LblXspd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblXspd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXspd.Location = New System.Drawing.Point(272, 248)
        Me.LblXspd.Name = "LblXspd"
        Me.LblXspd.Size = New System.Drawing.Size(113, 17)
        Me.LblXspd.TabIndex = 66
        Me.LblXspd.Text = "0"
        Me.LblXspd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblXpos
        '
        Me.LblXpos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblXpos.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXpos.Location = New System.Drawing.Point(272, 224)
        Me.LblXpos.Name = "LblXpos"
        Me.LblXpos.Size = New System.Drawing.Size(113, 17)
        Me.LblXpos.TabIndex = 65
        Me.LblXpos.Text = "0"
        Me.LblXpos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(200, 248)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 18)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "現在速度"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(200, 224)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 18)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "現在位置"
        '
        'TxtFH
        '
        Me.TxtFH.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtFH.Location = New System.Drawing.Point(16, 240)
        Me.TxtFH.Name = "TxtFH"
        Me.TxtFH.Size = New System.Drawing.Size(161, 22)
        Me.TxtFH.TabIndex = 62
        Me.TxtFH.Text = ""
        Me.TxtFH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(48, 216)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 18)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "動作速度(PPS)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnStp
        '
        Me.BtnStp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnStp.Location = New System.Drawing.Point(16, 176)
        Me.BtnStp.Name = "BtnStp"
        Me.BtnStp.Size = New System.Drawing.Size(161, 25)
        Me.BtnStp.TabIndex = 50
        Me.BtnStp.Text = "停止"
        '
        'LblSvon
        '
        Me.LblSvon.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSvon.Location = New System.Drawing.Point(240, 176)
        Me.LblSvon.Name = "LblSvon"
        Me.LblSvon.Size = New System.Drawing.Size(41, 17)
        Me.LblSvon.TabIndex = 60
        Me.LblSvon.Text = "SVON"
        Me.LblSvon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOls
        '
        Me.LblOls.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblOls.Location = New System.Drawing.Point(240, 112)
        Me.LblOls.Name = "LblOls"
        Me.LblOls.Size = New System.Drawing.Size(41, 17)
        Me.LblOls.TabIndex = 59
        Me.LblOls.Text = "OLS"
        Me.LblOls.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAlm
        '
        Me.LblAlm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblAlm.Location = New System.Drawing.Point(240, 80)
        Me.LblAlm.Name = "LblAlm"
        Me.LblAlm.Size = New System.Drawing.Size(49, 17)
        Me.LblAlm.TabIndex = 58
        Me.LblAlm.Text = "SVALM"
        Me.LblAlm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMel
        '
        Me.LblMel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMel.Location = New System.Drawing.Point(240, 48)
        Me.LblMel.Name = "LblMel"
        Me.LblMel.Size = New System.Drawing.Size(41, 17)
        Me.LblMel.TabIndex = 57
        Me.LblMel.Text = "-ELS"
        Me.LblMel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPel
        '
        Me.LblPel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPel.Location = New System.Drawing.Point(240, 16)
        Me.LblPel.Name = "LblPel"
        Me.LblPel.Size = New System.Drawing.Size(41, 17)
        Me.LblPel.TabIndex = 56
        Me.LblPel.Text = "+ELS"
        Me.LblPel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblXsvon
        '
        Me.LblXsvon.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LblXsvon.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXsvon.Location = New System.Drawing.Point(208, 176)
        Me.LblXsvon.Name = "LblXsvon"
        Me.LblXsvon.Size = New System.Drawing.Size(17, 17)
        Me.LblXsvon.TabIndex = 55
        '
        'LblXols
        '
        Me.LblXols.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LblXols.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXols.Location = New System.Drawing.Point(208, 112)
        Me.LblXols.Name = "LblXols"
        Me.LblXols.Size = New System.Drawing.Size(17, 17)
        Me.LblXols.TabIndex = 54
        '
        'LblXalm
        '
        Me.LblXalm.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LblXalm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXalm.Location = New System.Drawing.Point(208, 80)
        Me.LblXalm.Name = "LblXalm"
        Me.LblXalm.Size = New System.Drawing.Size(17, 17)
        Me.LblXalm.TabIndex = 53
        '
        'LblXmel
        '
        Me.LblXmel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LblXmel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXmel.Location = New System.Drawing.Point(208, 48)
        Me.LblXmel.Name = "LblXmel"
        Me.LblXmel.Size = New System.Drawing.Size(17, 17)
        Me.LblXmel.TabIndex = 52
        '
        'LblXpel
        '
        Me.LblXpel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LblXpel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblXpel.Location = New System.Drawing.Point(208, 16)
        Me.LblXpel.Name = "LblXpel"
        Me.LblXpel.Size = New System.Drawing.Size(17, 17)
        Me.LblXpel.TabIndex = 51
        '
        'BtnOrg2
        '
        Me.BtnOrg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOrg2.Location = New System.Drawing.Point(16, 80)
        Me.BtnOrg2.Name = "BtnOrg2"
        Me.BtnOrg2.Size = New System.Drawing.Size(161, 25)
        Me.BtnOrg2.TabIndex = 49
        Me.BtnOrg2.Text = "ELS兼用原点復帰"
        '
        'BtnOrg1
        '
        Me.BtnOrg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOrg1.Location = New System.Drawing.Point(16, 48)
        Me.BtnOrg1.Name = "BtnOrg1"
        Me.BtnOrg1.Size = New System.Drawing.Size(161, 25)
        Me.BtnOrg1.TabIndex = 48
        Me.BtnOrg1.Text = "OLS+Z相原点復帰"
        '
        'BtnOrg0
        '
        Me.BtnOrg0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOrg0.Location = New System.Drawing.Point(16, 16)
        Me.BtnOrg0.Name = "BtnOrg0"
        Me.BtnOrg0.Size = New System.Drawing.Size(161, 25)
        Me.BtnOrg0.TabIndex = 47
        Me.BtnOrg0.Text = "OLS検出原点復帰"
        '
        'OrgStsTmr
        '
        Me.OrgStsTmr.Interval = 110
        '
        'DlgOrg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 15)
        Me.ClientSize = New System.Drawing.Size(553, 378)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PnlSvon, Me.PnlOls, Me.PnlAlm, Me.PnlEls, Me.LblXerr, Me.LblXint, Me.LblXspd, Me.LblXpos, Me.Label13, Me.Label12, Me.TxtFH, Me.Label11, Me.BtnStp, Me.LblSvon, Me.LblOls, Me.LblAlm, Me.LblMel, Me.LblPel, Me.LblXsvon, Me.LblXols, Me.LblXalm, Me.LblXmel, Me.LblXpel, Me.BtnOrg2, Me.BtnOrg1, Me.BtnOrg0})
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "DlgOrg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ｘ軸原点復帰動作"
        Me.PnlSvon.ResumeLayout(False)
        Me.PnlOls.ResumeLayout(False)
        Me.PnlAlm.ResumeLayout(False)
        Me.PnlEls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblOls As System.Windows.Forms.Label
    Friend WithEvents LblXspd As System.Windows.Forms.Label
    Friend WithEvents BtnStp As System.Windows.Forms.Button
    Friend WithEvents LblXpos As System.Windows.Forms.Label
    Friend WithEvents OptXels0 As System.Windows.Forms.RadioButton
    Friend WithEvents OptXels1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptXalm0 As System.Windows.Forms.RadioButton
    Friend WithEvents OptXalm1 As System.Windows.Forms.RadioButton
    Friend WithEvents PnlAlm As System.Windows.Forms.Panel
    Friend WithEvents OptXsvon0 As System.Windows.Forms.RadioButton
    Friend WithEvents OptXsvon1 As System.Windows.Forms.RadioButton
    Public WithEvents OptXels As System.Windows.Forms.RadioButton
    Public WithEvents OptXalm As System.Windows.Forms.RadioButton
    Public WithEvents OptXsvon As System.Windows.Forms.RadioButton
    Friend WithEvents LblPel As System.Windows.Forms.Label
    Friend WithEvents LblXpel As System.Windows.Forms.Label
    Friend WithEvents LblXmel As System.Windows.Forms.Label
    Friend WithEvents LblXalm As System.Windows.Forms.Label
    Friend WithEvents LblMel As System.Windows.Forms.Label
    Friend WithEvents LblXsvon As System.Windows.Forms.Label
    Friend WithEvents LblXint As System.Windows.Forms.Label
    Friend WithEvents LblXerr As System.Windows.Forms.Label
    Friend WithEvents PnlOls As System.Windows.Forms.Panel
    Friend WithEvents LblAlm As System.Windows.Forms.Label
    Friend WithEvents OptXols1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptXols0 As System.Windows.Forms.RadioButton
    Friend WithEvents LblXols As System.Windows.Forms.Label
    Friend WithEvents LblSvon As System.Windows.Forms.Label
    Friend WithEvents BtnOrg2 As System.Windows.Forms.Button
    Friend WithEvents BtnOrg1 As System.Windows.Forms.Button
    Friend WithEvents BtnOrg0 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents OptXols As System.Windows.Forms.RadioButton
    Private WithEvents OrgStsTmr As System.Windows.Forms.Timer
    Friend WithEvents TxtFH As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PnlEls As System.Windows.Forms.Panel
    Friend WithEvents PnlSvon As System.Windows.Forms.Panel
End Class
