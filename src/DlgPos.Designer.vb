Partial Class DlgPos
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
        Me.TxtXdstnc = New System.Windows.Forms.TextBox
        Me.BtnCtrRst = New System.Windows.Forms.Button
        Me.BtnCPos = New System.Windows.Forms.Button
        Me.BtnAPos = New System.Windows.Forms.Button
        Me.BtnStp = New System.Windows.Forms.Button
        Me.PnlEls = New System.Windows.Forms.Panel
        Me.OptXels0 = New System.Windows.Forms.RadioButton
        Me.OptXels1 = New System.Windows.Forms.RadioButton
        Me.PnlAlm = New System.Windows.Forms.Panel
        Me.OptXalm0 = New System.Windows.Forms.RadioButton
        Me.OptXalm1 = New System.Windows.Forms.RadioButton
        Me.PnlSvon = New System.Windows.Forms.Panel
        Me.OptXsvon0 = New System.Windows.Forms.RadioButton
        Me.OptXsvon1 = New System.Windows.Forms.RadioButton
        Me.TxtFH = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblPel = New System.Windows.Forms.Label
        Me.LblMel = New System.Windows.Forms.Label
        Me.LblAlm = New System.Windows.Forms.Label
        Me.LblXpel = New System.Windows.Forms.Label
        Me.LblXmel = New System.Windows.Forms.Label
        Me.LblXalm = New System.Windows.Forms.Label
        Me.LblXsvon = New System.Windows.Forms.Label
        Me.LblSvon = New System.Windows.Forms.Label
        Me.LblXpos = New System.Windows.Forms.Label
        Me.LblXspd = New System.Windows.Forms.Label
        Me.LblXerr = New System.Windows.Forms.Label
        Me.LblXint = New System.Windows.Forms.Label
        Me.PosStsTmr = New System.Windows.Forms.Timer(Me.components)
        Me.PnlEls.SuspendLayout()
        Me.PnlAlm.SuspendLayout()
        Me.PnlSvon.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtXdstnc
        '
        Me.TxtXdstnc.AcceptsReturn = True
        Me.TxtXdstnc.AutoSize = False
        Me.TxtXdstnc.BackColor = System.Drawing.SystemColors.Window
        Me.TxtXdstnc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtXdstnc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtXdstnc.Location = New System.Drawing.Point(16, 184)
        Me.TxtXdstnc.MaxLength = 10
        Me.TxtXdstnc.Multiline = True
        Me.TxtXdstnc.Name = "TxtXdstnc"
        Me.TxtXdstnc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtXdstnc.Size = New System.Drawing.Size(161, 22)
        Me.TxtXdstnc.TabIndex = 79
        Me.TxtXdstnc.Text = ""
        Me.TxtXdstnc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnCtrRst
        '
        Me.BtnCtrRst.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCtrRst.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnCtrRst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnCtrRst.Location = New System.Drawing.Point(16, 80)
        Me.BtnCtrRst.Name = "BtnCtrRst"
        Me.BtnCtrRst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnCtrRst.Size = New System.Drawing.Size(161, 25)
        Me.BtnCtrRst.TabIndex = 58
        Me.BtnCtrRst.Text = "カウンタリセット"
        '
        'BtnCPos
        '
        Me.BtnCPos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnCPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnCPos.Location = New System.Drawing.Point(16, 48)
        Me.BtnCPos.Name = "BtnCPos"
        Me.BtnCPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnCPos.Size = New System.Drawing.Size(161, 25)
        Me.BtnCPos.TabIndex = 57
        Me.BtnCPos.Text = "定速位置決め"
        '
        'BtnAPos
        '
        Me.BtnAPos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnAPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnAPos.Location = New System.Drawing.Point(16, 16)
        Me.BtnAPos.Name = "BtnAPos"
        Me.BtnAPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnAPos.Size = New System.Drawing.Size(161, 25)
        Me.BtnAPos.TabIndex = 56
        Me.BtnAPos.Text = "高速位置決め"
        '
        'BtnStp
        '
        Me.BtnStp.BackColor = System.Drawing.SystemColors.Control
        Me.BtnStp.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnStp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnStp.Location = New System.Drawing.Point(16, 120)
        Me.BtnStp.Name = "BtnStp"
        Me.BtnStp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnStp.Size = New System.Drawing.Size(161, 25)
        Me.BtnStp.TabIndex = 59
        Me.BtnStp.Text = "停止"
        '
        'PnlEls
        '
        Me.PnlEls.BackColor = System.Drawing.SystemColors.Control
        Me.PnlEls.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXels0, Me.OptXels1})
        Me.PnlEls.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlEls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlEls.Location = New System.Drawing.Point(288, 16)
        Me.PnlEls.Name = "PnlEls"
        Me.PnlEls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlEls.Size = New System.Drawing.Size(105, 25)
        Me.PnlEls.TabIndex = 62
        Me.PnlEls.Text = "Frame2"
        '
        'OptXels0
        '
        Me.OptXels0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXels0.BackColor = System.Drawing.SystemColors.Control
        Me.OptXels0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXels0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXels0.Location = New System.Drawing.Point(56, 0)
        Me.OptXels0.Name = "OptXels0"
        Me.OptXels0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXels0.Size = New System.Drawing.Size(41, 25)
        Me.OptXels0.TabIndex = 0
        Me.OptXels0.TabStop = True
        Me.OptXels0.Text = "B接"
        Me.OptXels0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXels1
        '
        Me.OptXels1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXels1.BackColor = System.Drawing.SystemColors.Control
        Me.OptXels1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXels1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXels1.Location = New System.Drawing.Point(8, 0)
        Me.OptXels1.Name = "OptXels1"
        Me.OptXels1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXels1.Size = New System.Drawing.Size(41, 25)
        Me.OptXels1.TabIndex = 1
        Me.OptXels1.TabStop = True
        Me.OptXels1.Text = "A接"
        Me.OptXels1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlAlm
        '
        Me.PnlAlm.BackColor = System.Drawing.SystemColors.Control
        Me.PnlAlm.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXalm0, Me.OptXalm1})
        Me.PnlAlm.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlAlm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlAlm.Location = New System.Drawing.Point(288, 80)
        Me.PnlAlm.Name = "PnlAlm"
        Me.PnlAlm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlAlm.Size = New System.Drawing.Size(105, 25)
        Me.PnlAlm.TabIndex = 61
        Me.PnlAlm.Text = "Frame2"
        '
        'OptXalm0
        '
        Me.OptXalm0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXalm0.BackColor = System.Drawing.SystemColors.Control
        Me.OptXalm0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXalm0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXalm0.Location = New System.Drawing.Point(56, 0)
        Me.OptXalm0.Name = "OptXalm0"
        Me.OptXalm0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXalm0.Size = New System.Drawing.Size(41, 25)
        Me.OptXalm0.TabIndex = 0
        Me.OptXalm0.TabStop = True
        Me.OptXalm0.Text = "B接"
        Me.OptXalm0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXalm1
        '
        Me.OptXalm1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXalm1.BackColor = System.Drawing.SystemColors.Control
        Me.OptXalm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXalm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXalm1.Location = New System.Drawing.Point(8, 0)
        Me.OptXalm1.Name = "OptXalm1"
        Me.OptXalm1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXalm1.Size = New System.Drawing.Size(41, 25)
        Me.OptXalm1.TabIndex = 1
        Me.OptXalm1.TabStop = True
        Me.OptXalm1.Text = "A接"
        Me.OptXalm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlSvon
        '
        Me.PnlSvon.BackColor = System.Drawing.SystemColors.Control
        Me.PnlSvon.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXsvon0, Me.OptXsvon1})
        Me.PnlSvon.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlSvon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlSvon.Location = New System.Drawing.Point(288, 176)
        Me.PnlSvon.Name = "PnlSvon"
        Me.PnlSvon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlSvon.Size = New System.Drawing.Size(105, 25)
        Me.PnlSvon.TabIndex = 60
        Me.PnlSvon.Text = "Frame2"
        '
        'OptXsvon0
        '
        Me.OptXsvon0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXsvon0.BackColor = System.Drawing.SystemColors.Control
        Me.OptXsvon0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXsvon0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXsvon0.Location = New System.Drawing.Point(56, 0)
        Me.OptXsvon0.Name = "OptXsvon0"
        Me.OptXsvon0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXsvon0.Size = New System.Drawing.Size(41, 25)
        Me.OptXsvon0.TabIndex = 0
        Me.OptXsvon0.TabStop = True
        Me.OptXsvon0.Text = "OFF"
        Me.OptXsvon0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXsvon1
        '
        Me.OptXsvon1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXsvon1.BackColor = System.Drawing.SystemColors.Control
        Me.OptXsvon1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXsvon1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXsvon1.Location = New System.Drawing.Point(8, 0)
        Me.OptXsvon1.Name = "OptXsvon1"
        Me.OptXsvon1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXsvon1.Size = New System.Drawing.Size(41, 25)
        Me.OptXsvon1.TabIndex = 1
        Me.OptXsvon1.TabStop = True
        Me.OptXsvon1.Text = "ON"
        Me.OptXsvon1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtFH
        '
        Me.TxtFH.AcceptsReturn = True
        Me.TxtFH.AutoSize = False
        Me.TxtFH.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFH.Location = New System.Drawing.Point(16, 240)
        Me.TxtFH.MaxLength = 5
        Me.TxtFH.Multiline = True
        Me.TxtFH.Name = "TxtFH"
        Me.TxtFH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFH.Size = New System.Drawing.Size(161, 22)
        Me.TxtFH.TabIndex = 78
        Me.TxtFH.Text = ""
        Me.TxtFH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(48, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "移動量(pulse)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(106, 15)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "動作速度(PPS)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(200, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "現在位置"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(200, 248)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "現在速度"
        '
        'LblPel
        '
        Me.LblPel.BackColor = System.Drawing.SystemColors.Control
        Me.LblPel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPel.Location = New System.Drawing.Point(240, 16)
        Me.LblPel.Name = "LblPel"
        Me.LblPel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPel.Size = New System.Drawing.Size(41, 17)
        Me.LblPel.TabIndex = 77
        Me.LblPel.Text = "+ELS"
        '
        'LblMel
        '
        Me.LblMel.BackColor = System.Drawing.SystemColors.Control
        Me.LblMel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMel.Location = New System.Drawing.Point(240, 48)
        Me.LblMel.Name = "LblMel"
        Me.LblMel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMel.Size = New System.Drawing.Size(41, 17)
        Me.LblMel.TabIndex = 76
        Me.LblMel.Text = "-ELS"
        '
        'LblAlm
        '
        Me.LblAlm.BackColor = System.Drawing.SystemColors.Control
        Me.LblAlm.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAlm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblAlm.Location = New System.Drawing.Point(240, 80)
        Me.LblAlm.Name = "LblAlm"
        Me.LblAlm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAlm.Size = New System.Drawing.Size(49, 17)
        Me.LblAlm.TabIndex = 75
        Me.LblAlm.Text = "SVALM"
        '
        'LblXpel
        '
        Me.LblXpel.BackColor = System.Drawing.SystemColors.Window
        Me.LblXpel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXpel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXpel.Location = New System.Drawing.Point(208, 16)
        Me.LblXpel.Name = "LblXpel"
        Me.LblXpel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXpel.Size = New System.Drawing.Size(17, 17)
        Me.LblXpel.TabIndex = 74
        '
        'LblXmel
        '
        Me.LblXmel.BackColor = System.Drawing.SystemColors.Window
        Me.LblXmel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXmel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXmel.Location = New System.Drawing.Point(208, 48)
        Me.LblXmel.Name = "LblXmel"
        Me.LblXmel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXmel.Size = New System.Drawing.Size(17, 17)
        Me.LblXmel.TabIndex = 73
        '
        'LblXalm
        '
        Me.LblXalm.BackColor = System.Drawing.SystemColors.Window
        Me.LblXalm.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXalm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXalm.Location = New System.Drawing.Point(208, 80)
        Me.LblXalm.Name = "LblXalm"
        Me.LblXalm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXalm.Size = New System.Drawing.Size(17, 17)
        Me.LblXalm.TabIndex = 72
        '
        'LblXsvon
        '
        Me.LblXsvon.BackColor = System.Drawing.SystemColors.Window
        Me.LblXsvon.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXsvon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXsvon.Location = New System.Drawing.Point(208, 176)
        Me.LblXsvon.Name = "LblXsvon"
        Me.LblXsvon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXsvon.Size = New System.Drawing.Size(17, 17)
        Me.LblXsvon.TabIndex = 71
        '
        'LblSvon
        '
        Me.LblSvon.BackColor = System.Drawing.SystemColors.Control
        Me.LblSvon.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSvon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSvon.Location = New System.Drawing.Point(232, 176)
        Me.LblSvon.Name = "LblSvon"
        Me.LblSvon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSvon.Size = New System.Drawing.Size(41, 17)
        Me.LblSvon.TabIndex = 70
        Me.LblSvon.Text = "SVON"
        '
        'LblXpos
        '
        Me.LblXpos.BackColor = System.Drawing.SystemColors.Control
        Me.LblXpos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblXpos.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXpos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXpos.Location = New System.Drawing.Point(272, 224)
        Me.LblXpos.Name = "LblXpos"
        Me.LblXpos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXpos.Size = New System.Drawing.Size(113, 17)
        Me.LblXpos.TabIndex = 66
        Me.LblXpos.Text = "0"
        Me.LblXpos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblXspd
        '
        Me.LblXspd.BackColor = System.Drawing.SystemColors.Control
        Me.LblXspd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblXspd.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXspd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXspd.Location = New System.Drawing.Point(272, 248)
        Me.LblXspd.Name = "LblXspd"
        Me.LblXspd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXspd.Size = New System.Drawing.Size(113, 17)
        Me.LblXspd.TabIndex = 65
        Me.LblXspd.Text = "0"
        Me.LblXspd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblXerr
        '
        Me.LblXerr.BackColor = System.Drawing.SystemColors.Control
        Me.LblXerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXerr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXerr.Location = New System.Drawing.Point(16, 320)
        Me.LblXerr.Name = "LblXerr"
        Me.LblXerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXerr.Size = New System.Drawing.Size(185, 25)
        Me.LblXerr.TabIndex = 64
        '
        'LblXint
        '
        Me.LblXint.BackColor = System.Drawing.SystemColors.Control
        Me.LblXint.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXint.Location = New System.Drawing.Point(16, 288)
        Me.LblXint.Name = "LblXint"
        Me.LblXint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXint.Size = New System.Drawing.Size(185, 25)
        Me.LblXint.TabIndex = 63
        '
        'PosStsTmr
        '
        Me.PosStsTmr.Interval = 110
        '
        'DlgPos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 15)
        Me.ClientSize = New System.Drawing.Size(553, 378)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TxtXdstnc, Me.BtnCtrRst, Me.BtnCPos, Me.BtnAPos, Me.BtnStp, Me.PnlEls, Me.PnlAlm, Me.PnlSvon, Me.TxtFH, Me.Label4, Me.Label1, Me.Label2, Me.Label3, Me.LblPel, Me.LblMel, Me.LblAlm, Me.LblXpel, Me.LblXmel, Me.LblXalm, Me.LblXsvon, Me.LblSvon, Me.LblXpos, Me.LblXspd, Me.LblXerr, Me.LblXint})
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "DlgPos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ｘ軸位置決め動作"
        Me.PnlEls.ResumeLayout(False)
        Me.PnlAlm.ResumeLayout(False)
        Me.PnlSvon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents LblXerr As System.Windows.Forms.Label
    Public WithEvents OptXalm0 As System.Windows.Forms.RadioButton
    Public WithEvents OptXels1 As System.Windows.Forms.RadioButton
    Public WithEvents OptXalm1 As System.Windows.Forms.RadioButton
    Public WithEvents OptXsvon0 As System.Windows.Forms.RadioButton
    Public WithEvents OptXsvon1 As System.Windows.Forms.RadioButton
    Public WithEvents OptXels As System.Windows.Forms.RadioButton
    Public WithEvents OptXels0 As System.Windows.Forms.RadioButton
    Public WithEvents OptXalm As System.Windows.Forms.RadioButton
    Public WithEvents OptXsvon As System.Windows.Forms.RadioButton
    Public WithEvents LblXpel As System.Windows.Forms.Label
    Public WithEvents LblXpos As System.Windows.Forms.Label
    Public WithEvents LblXmel As System.Windows.Forms.Label
    Public WithEvents LblXalm As System.Windows.Forms.Label
    Public WithEvents LblXsvon As System.Windows.Forms.Label
    Public WithEvents BtnCtrRst As System.Windows.Forms.Button
    Public WithEvents BtnCPos As System.Windows.Forms.Button
    Public WithEvents BtnAPos As System.Windows.Forms.Button
    Public WithEvents LblPel As System.Windows.Forms.Label
    Private WithEvents PosStsTmr As System.Windows.Forms.Timer
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents LblMel As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LblAlm As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents BtnStp As System.Windows.Forms.Button
    Public WithEvents LblXint As System.Windows.Forms.Label
    Public WithEvents LblSvon As System.Windows.Forms.Label
    Public WithEvents TxtXdstnc As System.Windows.Forms.TextBox
    Public WithEvents TxtFH As System.Windows.Forms.TextBox
    Public WithEvents LblXspd As System.Windows.Forms.Label
    Public WithEvents PnlEls As System.Windows.Forms.Panel
    Public WithEvents PnlSvon As System.Windows.Forms.Panel
    Public WithEvents PnlAlm As System.Windows.Forms.Panel
End Class
