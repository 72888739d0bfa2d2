Partial Class DlgLin
    Inherits System.Windows.Forms.Form
#Region "Windows Form ?閧i据Vi?据Vi実i"
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents LblXspd As System.Windows.Forms.Label
    Public WithEvents BtnStp As System.Windows.Forms.Button
    Public WithEvents FraYax As System.Windows.Forms.GroupBox
    Public WithEvents TxtFH As System.Windows.Forms.TextBox
    Public WithEvents LblYpos As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents LblSvon2 As System.Windows.Forms.Label
    Private WithEvents LinStsTmr As System.Windows.Forms.Timer
    Public WithEvents LblYsvon As System.Windows.Forms.Label
    Public WithEvents LblYalm As System.Windows.Forms.Label
    Public WithEvents LblYmel As System.Windows.Forms.Label
    Public WithEvents PnlXEls As System.Windows.Forms.Panel
    Public WithEvents LblYpel As System.Windows.Forms.Label
    Public WithEvents LblAlm2 As System.Windows.Forms.Label
    Public WithEvents LblMel2 As System.Windows.Forms.Label
    Public WithEvents PnlXAlm As System.Windows.Forms.Panel
    Public WithEvents LblPel2 As System.Windows.Forms.Label
    Public WithEvents FraXax As System.Windows.Forms.GroupBox
    Public WithEvents LblXpos As System.Windows.Forms.Label
    Public WithEvents PnlXSvon As System.Windows.Forms.Panel
    Public WithEvents OptXels0 As System.Windows.Forms.RadioButton
    Public WithEvents OptXels1 As System.Windows.Forms.RadioButton
    Public WithEvents OptXalm0 As System.Windows.Forms.RadioButton
    Public WithEvents PnlYSvon As System.Windows.Forms.Panel
    Public WithEvents OptXalm1 As System.Windows.Forms.RadioButton
    Public WithEvents OptXsvon0 As System.Windows.Forms.RadioButton
    Public WithEvents OptXsvon1 As System.Windows.Forms.RadioButton
    Public WithEvents PnlYAlm As System.Windows.Forms.Panel
    Public WithEvents OptYels0 As System.Windows.Forms.RadioButton
    Public WithEvents OptYels1 As System.Windows.Forms.RadioButton
    Public WithEvents OptYalm0 As System.Windows.Forms.RadioButton
    Public WithEvents PnlYEls As System.Windows.Forms.Panel
    Public WithEvents OptYalm1 As System.Windows.Forms.RadioButton
    Public WithEvents OptYsvon0 As System.Windows.Forms.RadioButton
    Public WithEvents OptYsvon1 As System.Windows.Forms.RadioButton
    Public WithEvents TxtXdstnc As System.Windows.Forms.TextBox
    Public WithEvents OptXels As System.Windows.Forms.RadioButton
    Public WithEvents OptXalm As System.Windows.Forms.RadioButton
    Public WithEvents OptXsvon As System.Windows.Forms.RadioButton
    Public WithEvents BtnLine As System.Windows.Forms.Button
    Public WithEvents OptYels As System.Windows.Forms.RadioButton
    Public WithEvents OptYalm As System.Windows.Forms.RadioButton
    Public WithEvents OptYsvon As System.Windows.Forms.RadioButton
    Public WithEvents LblPel1 As System.Windows.Forms.Label
    Public WithEvents TxtYdstnc As System.Windows.Forms.TextBox
    Public WithEvents LblMel1 As System.Windows.Forms.Label
    Public WithEvents LblAlm1 As System.Windows.Forms.Label
    Public WithEvents LblXpel As System.Windows.Forms.Label
    Public WithEvents LblXmel As System.Windows.Forms.Label
    Public WithEvents LblXalm As System.Windows.Forms.Label
    Public WithEvents LblXsvon As System.Windows.Forms.Label
    Public WithEvents LblSvon1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LblYerr As System.Windows.Forms.Label
    Public WithEvents LblXint As System.Windows.Forms.Label
    Public WithEvents LblXerr As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LblYerr = New System.Windows.Forms.Label
        Me.TxtYdstnc = New System.Windows.Forms.TextBox
        Me.TxtFH = New System.Windows.Forms.TextBox
        Me.BtnStp = New System.Windows.Forms.Button
        Me.BtnLine = New System.Windows.Forms.Button
        Me.TxtXdstnc = New System.Windows.Forms.TextBox
        Me.FraYax = New System.Windows.Forms.GroupBox
        Me.LblYpos = New System.Windows.Forms.Label
        Me.PnlYEls = New System.Windows.Forms.Panel
        Me.OptYels0 = New System.Windows.Forms.RadioButton
        Me.OptYels1 = New System.Windows.Forms.RadioButton
        Me.PnlYAlm = New System.Windows.Forms.Panel
        Me.OptYalm0 = New System.Windows.Forms.RadioButton
        Me.OptYalm1 = New System.Windows.Forms.RadioButton
        Me.PnlYSvon = New System.Windows.Forms.Panel
        Me.OptYsvon0 = New System.Windows.Forms.RadioButton
        Me.OptYsvon1 = New System.Windows.Forms.RadioButton
        Me.LblPel2 = New System.Windows.Forms.Label
        Me.LblMel2 = New System.Windows.Forms.Label
        Me.LblAlm2 = New System.Windows.Forms.Label
        Me.LblYpel = New System.Windows.Forms.Label
        Me.LblYmel = New System.Windows.Forms.Label
        Me.LblYalm = New System.Windows.Forms.Label
        Me.LblYsvon = New System.Windows.Forms.Label
        Me.LblSvon2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FraXax = New System.Windows.Forms.GroupBox
        Me.PnlXSvon = New System.Windows.Forms.Panel
        Me.OptXsvon1 = New System.Windows.Forms.RadioButton
        Me.OptXsvon0 = New System.Windows.Forms.RadioButton
        Me.PnlXAlm = New System.Windows.Forms.Panel
        Me.OptXalm1 = New System.Windows.Forms.RadioButton
        Me.OptXalm0 = New System.Windows.Forms.RadioButton
        Me.PnlXEls = New System.Windows.Forms.Panel
        Me.OptXels1 = New System.Windows.Forms.RadioButton
        Me.OptXels0 = New System.Windows.Forms.RadioButton
        Me.LblXpos = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblSvon1 = New System.Windows.Forms.Label
        Me.LblXsvon = New System.Windows.Forms.Label
        Me.LblXalm = New System.Windows.Forms.Label
        Me.LblXmel = New System.Windows.Forms.Label
        Me.LblXpel = New System.Windows.Forms.Label
        Me.LblAlm1 = New System.Windows.Forms.Label
        Me.LblMel1 = New System.Windows.Forms.Label
        Me.LblPel1 = New System.Windows.Forms.Label
        Me.LblXspd = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblXint = New System.Windows.Forms.Label
        Me.LblXerr = New System.Windows.Forms.Label
        Me.LinStsTmr = New System.Windows.Forms.Timer(Me.components)
        Me.FraYax.SuspendLayout()
        Me.PnlYEls.SuspendLayout()
        Me.PnlYAlm.SuspendLayout()
        Me.PnlYSvon.SuspendLayout()
        Me.FraXax.SuspendLayout()
        Me.PnlXSvon.SuspendLayout()
        Me.PnlXAlm.SuspendLayout()
        Me.PnlXEls.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblYerr
        '
        Me.LblYerr.BackColor = System.Drawing.SystemColors.Control
        Me.LblYerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYerr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYerr.Location = New System.Drawing.Point(16, 360)
        Me.LblYerr.Name = "LblYerr"
        Me.LblYerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYerr.Size = New System.Drawing.Size(184, 25)
        Me.LblYerr.TabIndex = 82
        '
        'TxtYdstnc
        '
        Me.TxtYdstnc.AcceptsReturn = True
        Me.TxtYdstnc.AutoSize = False
        Me.TxtYdstnc.BackColor = System.Drawing.SystemColors.Window
        Me.TxtYdstnc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtYdstnc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtYdstnc.Location = New System.Drawing.Point(16, 160)
        Me.TxtYdstnc.MaxLength = 10
        Me.TxtYdstnc.Multiline = True
        Me.TxtYdstnc.Name = "TxtYdstnc"
        Me.TxtYdstnc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtYdstnc.Size = New System.Drawing.Size(137, 22)
        Me.TxtYdstnc.TabIndex = 78
        Me.TxtYdstnc.Text = ""
        Me.TxtYdstnc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtFH
        '
        Me.TxtFH.AcceptsReturn = True
        Me.TxtFH.AutoSize = False
        Me.TxtFH.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFH.Location = New System.Drawing.Point(16, 248)
        Me.TxtFH.MaxLength = 5
        Me.TxtFH.Multiline = True
        Me.TxtFH.Name = "TxtFH"
        Me.TxtFH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFH.Size = New System.Drawing.Size(137, 22)
        Me.TxtFH.TabIndex = 73
        Me.TxtFH.Text = ""
        Me.TxtFH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnStp
        '
        Me.BtnStp.BackColor = System.Drawing.SystemColors.Control
        Me.BtnStp.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnStp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnStp.Location = New System.Drawing.Point(16, 56)
        Me.BtnStp.Name = "BtnStp"
        Me.BtnStp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnStp.Size = New System.Drawing.Size(137, 25)
        Me.BtnStp.TabIndex = 69
        Me.BtnStp.Text = "停止"
        '
        'BtnLine
        '
        Me.BtnLine.BackColor = System.Drawing.SystemColors.Control
        Me.BtnLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnLine.Location = New System.Drawing.Point(16, 24)
        Me.BtnLine.Name = "BtnLine"
        Me.BtnLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnLine.Size = New System.Drawing.Size(137, 25)
        Me.BtnLine.TabIndex = 68
        Me.BtnLine.Text = "直線補間"
        '
        'TxtXdstnc
        '
        Me.TxtXdstnc.AcceptsReturn = True
        Me.TxtXdstnc.AutoSize = False
        Me.TxtXdstnc.BackColor = System.Drawing.SystemColors.Window
        Me.TxtXdstnc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtXdstnc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtXdstnc.Location = New System.Drawing.Point(16, 120)
        Me.TxtXdstnc.MaxLength = 10
        Me.TxtXdstnc.Multiline = True
        Me.TxtXdstnc.Name = "TxtXdstnc"
        Me.TxtXdstnc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtXdstnc.Size = New System.Drawing.Size(137, 22)
        Me.TxtXdstnc.TabIndex = 72
        Me.TxtXdstnc.Text = ""
        Me.TxtXdstnc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FraYax
        '
        Me.FraYax.BackColor = System.Drawing.SystemColors.Control
        Me.FraYax.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblYpos, Me.PnlYEls, Me.PnlYAlm, Me.PnlYSvon, Me.LblPel2, Me.LblMel2, Me.LblAlm2, Me.LblYpel, Me.LblYmel, Me.LblYalm, Me.LblYsvon, Me.LblSvon2, Me.Label3})
        Me.FraYax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraYax.Location = New System.Drawing.Point(360, 16)
        Me.FraYax.Name = "FraYax"
        Me.FraYax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraYax.Size = New System.Drawing.Size(185, 265)
        Me.FraYax.TabIndex = 71
        Me.FraYax.TabStop = False
        Me.FraYax.Text = "Y軸"
        '
        'LblYpos
        '
        Me.LblYpos.BackColor = System.Drawing.SystemColors.Control
        Me.LblYpos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYpos.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYpos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYpos.Location = New System.Drawing.Point(72, 232)
        Me.LblYpos.Name = "LblYpos"
        Me.LblYpos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYpos.Size = New System.Drawing.Size(105, 17)
        Me.LblYpos.TabIndex = 30
        Me.LblYpos.Text = "0"
        Me.LblYpos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PnlYEls
        '
        Me.PnlYEls.BackColor = System.Drawing.SystemColors.Control
        Me.PnlYEls.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptYels0, Me.OptYels1})
        Me.PnlYEls.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlYEls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlYEls.Location = New System.Drawing.Point(88, 24)
        Me.PnlYEls.Name = "PnlYEls"
        Me.PnlYEls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlYEls.Size = New System.Drawing.Size(89, 25)
        Me.PnlYEls.TabIndex = 27
        Me.PnlYEls.Text = "Frame2"
        '
        'OptYels0
        '
        Me.OptYels0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptYels0.BackColor = System.Drawing.SystemColors.Control
        Me.OptYels0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptYels0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptYels0.Location = New System.Drawing.Point(48, 0)
        Me.OptYels0.Name = "OptYels0"
        Me.OptYels0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptYels0.Size = New System.Drawing.Size(41, 25)
        Me.OptYels0.TabIndex = 0
        Me.OptYels0.TabStop = True
        Me.OptYels0.Text = "B接"
        Me.OptYels0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptYels1
        '
        Me.OptYels1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptYels1.BackColor = System.Drawing.SystemColors.Control
        Me.OptYels1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptYels1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptYels1.Name = "OptYels1"
        Me.OptYels1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptYels1.Size = New System.Drawing.Size(41, 25)
        Me.OptYels1.TabIndex = 1
        Me.OptYels1.TabStop = True
        Me.OptYels1.Text = "A接"
        Me.OptYels1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlYAlm
        '
        Me.PnlYAlm.BackColor = System.Drawing.SystemColors.Control
        Me.PnlYAlm.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptYalm0, Me.OptYalm1})
        Me.PnlYAlm.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlYAlm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlYAlm.Location = New System.Drawing.Point(88, 88)
        Me.PnlYAlm.Name = "PnlYAlm"
        Me.PnlYAlm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlYAlm.Size = New System.Drawing.Size(89, 25)
        Me.PnlYAlm.TabIndex = 24
        Me.PnlYAlm.Text = "Frame2"
        '
        'OptYalm0
        '
        Me.OptYalm0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptYalm0.BackColor = System.Drawing.SystemColors.Control
        Me.OptYalm0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptYalm0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptYalm0.Location = New System.Drawing.Point(48, 0)
        Me.OptYalm0.Name = "OptYalm0"
        Me.OptYalm0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptYalm0.Size = New System.Drawing.Size(41, 25)
        Me.OptYalm0.TabIndex = 0
        Me.OptYalm0.TabStop = True
        Me.OptYalm0.Text = "B接"
        Me.OptYalm0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptYalm1
        '
        Me.OptYalm1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptYalm1.BackColor = System.Drawing.SystemColors.Control
        Me.OptYalm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptYalm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptYalm1.Name = "OptYalm1"
        Me.OptYalm1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptYalm1.Size = New System.Drawing.Size(41, 25)
        Me.OptYalm1.TabIndex = 1
        Me.OptYalm1.TabStop = True
        Me.OptYalm1.Text = "A接"
        Me.OptYalm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlYSvon
        '
        Me.PnlYSvon.BackColor = System.Drawing.SystemColors.Control
        Me.PnlYSvon.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptYsvon0, Me.OptYsvon1})
        Me.PnlYSvon.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlYSvon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlYSvon.Location = New System.Drawing.Point(88, 184)
        Me.PnlYSvon.Name = "PnlYSvon"
        Me.PnlYSvon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlYSvon.Size = New System.Drawing.Size(89, 25)
        Me.PnlYSvon.TabIndex = 21
        Me.PnlYSvon.Text = "Frame2"
        '
        'OptYsvon0
        '
        Me.OptYsvon0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptYsvon0.BackColor = System.Drawing.SystemColors.Control
        Me.OptYsvon0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptYsvon0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptYsvon0.Location = New System.Drawing.Point(48, 0)
        Me.OptYsvon0.Name = "OptYsvon0"
        Me.OptYsvon0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptYsvon0.Size = New System.Drawing.Size(41, 25)
        Me.OptYsvon0.TabIndex = 0
        Me.OptYsvon0.TabStop = True
        Me.OptYsvon0.Text = "OFF"
        Me.OptYsvon0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptYsvon1
        '
        Me.OptYsvon1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptYsvon1.BackColor = System.Drawing.SystemColors.Control
        Me.OptYsvon1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptYsvon1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptYsvon1.Name = "OptYsvon1"
        Me.OptYsvon1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptYsvon1.Size = New System.Drawing.Size(41, 25)
        Me.OptYsvon1.TabIndex = 1
        Me.OptYsvon1.TabStop = True
        Me.OptYsvon1.Text = "ON"
        Me.OptYsvon1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPel2
        '
        Me.LblPel2.BackColor = System.Drawing.SystemColors.Control
        Me.LblPel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPel2.Location = New System.Drawing.Point(40, 24)
        Me.LblPel2.Name = "LblPel2"
        Me.LblPel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPel2.Size = New System.Drawing.Size(41, 17)
        Me.LblPel2.TabIndex = 39
        Me.LblPel2.Text = "+ELS"
        '
        'LblMel2
        '
        Me.LblMel2.BackColor = System.Drawing.SystemColors.Control
        Me.LblMel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMel2.Location = New System.Drawing.Point(40, 56)
        Me.LblMel2.Name = "LblMel2"
        Me.LblMel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMel2.Size = New System.Drawing.Size(41, 17)
        Me.LblMel2.TabIndex = 38
        Me.LblMel2.Text = "-ELS"
        '
        'LblAlm2
        '
        Me.LblAlm2.BackColor = System.Drawing.SystemColors.Control
        Me.LblAlm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAlm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblAlm2.Location = New System.Drawing.Point(40, 88)
        Me.LblAlm2.Name = "LblAlm2"
        Me.LblAlm2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAlm2.Size = New System.Drawing.Size(49, 17)
        Me.LblAlm2.TabIndex = 37
        Me.LblAlm2.Text = "SVALM"
        '
        'LblYpel
        '
        Me.LblYpel.BackColor = System.Drawing.SystemColors.Window
        Me.LblYpel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYpel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblYpel.Location = New System.Drawing.Point(8, 24)
        Me.LblYpel.Name = "LblYpel"
        Me.LblYpel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYpel.Size = New System.Drawing.Size(17, 17)
        Me.LblYpel.TabIndex = 36
        '
        'LblYmel
        '
        Me.LblYmel.BackColor = System.Drawing.SystemColors.Window
        Me.LblYmel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYmel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblYmel.Location = New System.Drawing.Point(8, 56)
        Me.LblYmel.Name = "LblYmel"
        Me.LblYmel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYmel.Size = New System.Drawing.Size(17, 17)
        Me.LblYmel.TabIndex = 35
        '
        'LblYalm
        '
        Me.LblYalm.BackColor = System.Drawing.SystemColors.Window
        Me.LblYalm.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYalm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblYalm.Location = New System.Drawing.Point(8, 88)
        Me.LblYalm.Name = "LblYalm"
        Me.LblYalm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYalm.Size = New System.Drawing.Size(17, 17)
        Me.LblYalm.TabIndex = 34
        '
        'LblYsvon
        '
        Me.LblYsvon.BackColor = System.Drawing.SystemColors.Window
        Me.LblYsvon.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYsvon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblYsvon.Location = New System.Drawing.Point(8, 184)
        Me.LblYsvon.Name = "LblYsvon"
        Me.LblYsvon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYsvon.Size = New System.Drawing.Size(17, 17)
        Me.LblYsvon.TabIndex = 33
        '
        'LblSvon2
        '
        Me.LblSvon2.BackColor = System.Drawing.SystemColors.Control
        Me.LblSvon2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSvon2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSvon2.Location = New System.Drawing.Point(40, 184)
        Me.LblSvon2.Name = "LblSvon2"
        Me.LblSvon2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSvon2.Size = New System.Drawing.Size(41, 17)
        Me.LblSvon2.TabIndex = 32
        Me.LblSvon2.Text = "SVON"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "現在位置"
        '
        'FraXax
        '
        Me.FraXax.BackColor = System.Drawing.SystemColors.Control
        Me.FraXax.Controls.AddRange(New System.Windows.Forms.Control() {Me.PnlXSvon, Me.PnlXAlm, Me.PnlXEls, Me.LblXpos, Me.Label2, Me.LblSvon1, Me.LblXsvon, Me.LblXalm, Me.LblXmel, Me.LblXpel, Me.LblAlm1, Me.LblMel1, Me.LblPel1})
        Me.FraXax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraXax.Location = New System.Drawing.Point(168, 16)
        Me.FraXax.Name = "FraXax"
        Me.FraXax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraXax.Size = New System.Drawing.Size(185, 265)
        Me.FraXax.TabIndex = 70
        Me.FraXax.TabStop = False
        Me.FraXax.Text = "X軸"
        '
        'PnlXSvon
        '
        Me.PnlXSvon.BackColor = System.Drawing.SystemColors.Control
        Me.PnlXSvon.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXsvon1, Me.OptXsvon0})
        Me.PnlXSvon.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlXSvon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlXSvon.Location = New System.Drawing.Point(88, 184)
        Me.PnlXSvon.Name = "PnlXSvon"
        Me.PnlXSvon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlXSvon.Size = New System.Drawing.Size(89, 25)
        Me.PnlXSvon.TabIndex = 7
        Me.PnlXSvon.Text = "Frame2"
        '
        'OptXsvon1
        '
        Me.OptXsvon1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXsvon1.BackColor = System.Drawing.SystemColors.Control
        Me.OptXsvon1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXsvon1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXsvon1.Name = "OptXsvon1"
        Me.OptXsvon1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXsvon1.Size = New System.Drawing.Size(41, 25)
        Me.OptXsvon1.TabIndex = 1
        Me.OptXsvon1.TabStop = True
        Me.OptXsvon1.Text = "ON"
        Me.OptXsvon1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXsvon0
        '
        Me.OptXsvon0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXsvon0.BackColor = System.Drawing.SystemColors.Control
        Me.OptXsvon0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXsvon0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXsvon0.Location = New System.Drawing.Point(48, 0)
        Me.OptXsvon0.Name = "OptXsvon0"
        Me.OptXsvon0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXsvon0.Size = New System.Drawing.Size(41, 25)
        Me.OptXsvon0.TabIndex = 0
        Me.OptXsvon0.TabStop = True
        Me.OptXsvon0.Text = "OFF"
        Me.OptXsvon0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlXAlm
        '
        Me.PnlXAlm.BackColor = System.Drawing.SystemColors.Control
        Me.PnlXAlm.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXalm1, Me.OptXalm0})
        Me.PnlXAlm.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlXAlm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlXAlm.Location = New System.Drawing.Point(88, 88)
        Me.PnlXAlm.Name = "PnlXAlm"
        Me.PnlXAlm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlXAlm.Size = New System.Drawing.Size(89, 25)
        Me.PnlXAlm.TabIndex = 4
        Me.PnlXAlm.Text = "Frame2"
        '
        'OptXalm1
        '
        Me.OptXalm1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXalm1.BackColor = System.Drawing.SystemColors.Control
        Me.OptXalm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXalm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXalm1.Name = "OptXalm1"
        Me.OptXalm1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXalm1.Size = New System.Drawing.Size(41, 25)
        Me.OptXalm1.TabIndex = 1
        Me.OptXalm1.TabStop = True
        Me.OptXalm1.Text = "A接"
        Me.OptXalm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXalm0
        '
        Me.OptXalm0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXalm0.BackColor = System.Drawing.SystemColors.Control
        Me.OptXalm0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXalm0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXalm0.Location = New System.Drawing.Point(48, 0)
        Me.OptXalm0.Name = "OptXalm0"
        Me.OptXalm0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXalm0.Size = New System.Drawing.Size(41, 25)
        Me.OptXalm0.TabIndex = 0
        Me.OptXalm0.TabStop = True
        Me.OptXalm0.Text = "B接"
        Me.OptXalm0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlXEls
        '
        Me.PnlXEls.BackColor = System.Drawing.SystemColors.Control
        Me.PnlXEls.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptXels1, Me.OptXels0})
        Me.PnlXEls.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlXEls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlXEls.Location = New System.Drawing.Point(88, 24)
        Me.PnlXEls.Name = "PnlXEls"
        Me.PnlXEls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlXEls.Size = New System.Drawing.Size(89, 25)
        Me.PnlXEls.TabIndex = 1
        Me.PnlXEls.Text = "Frame2"
        '
        'OptXels1
        '
        Me.OptXels1.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXels1.BackColor = System.Drawing.SystemColors.Control
        Me.OptXels1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXels1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXels1.Name = "OptXels1"
        Me.OptXels1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXels1.Size = New System.Drawing.Size(41, 25)
        Me.OptXels1.TabIndex = 1
        Me.OptXels1.TabStop = True
        Me.OptXels1.Text = "A接"
        Me.OptXels1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptXels0
        '
        Me.OptXels0.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptXels0.BackColor = System.Drawing.SystemColors.Control
        Me.OptXels0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptXels0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptXels0.Location = New System.Drawing.Point(48, 0)
        Me.OptXels0.Name = "OptXels0"
        Me.OptXels0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptXels0.Size = New System.Drawing.Size(41, 25)
        Me.OptXels0.TabIndex = 0
        Me.OptXels0.TabStop = True
        Me.OptXels0.Text = "B接"
        Me.OptXels0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblXpos
        '
        Me.LblXpos.BackColor = System.Drawing.SystemColors.Control
        Me.LblXpos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblXpos.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXpos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXpos.Location = New System.Drawing.Point(72, 232)
        Me.LblXpos.Name = "LblXpos"
        Me.LblXpos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXpos.Size = New System.Drawing.Size(105, 17)
        Me.LblXpos.TabIndex = 19
        Me.LblXpos.Text = "0"
        Me.LblXpos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "現在位置"
        '
        'LblSvon1
        '
        Me.LblSvon1.BackColor = System.Drawing.SystemColors.Control
        Me.LblSvon1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSvon1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSvon1.Location = New System.Drawing.Point(40, 184)
        Me.LblSvon1.Name = "LblSvon1"
        Me.LblSvon1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSvon1.Size = New System.Drawing.Size(41, 17)
        Me.LblSvon1.TabIndex = 17
        Me.LblSvon1.Text = "SVON"
        '
        'LblXsvon
        '
        Me.LblXsvon.BackColor = System.Drawing.SystemColors.Window
        Me.LblXsvon.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXsvon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXsvon.Location = New System.Drawing.Point(8, 184)
        Me.LblXsvon.Name = "LblXsvon"
        Me.LblXsvon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXsvon.Size = New System.Drawing.Size(17, 17)
        Me.LblXsvon.TabIndex = 16
        '
        'LblXalm
        '
        Me.LblXalm.BackColor = System.Drawing.SystemColors.Window
        Me.LblXalm.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXalm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXalm.Location = New System.Drawing.Point(8, 88)
        Me.LblXalm.Name = "LblXalm"
        Me.LblXalm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXalm.Size = New System.Drawing.Size(17, 17)
        Me.LblXalm.TabIndex = 15
        '
        'LblXmel
        '
        Me.LblXmel.BackColor = System.Drawing.SystemColors.Window
        Me.LblXmel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXmel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXmel.Location = New System.Drawing.Point(8, 56)
        Me.LblXmel.Name = "LblXmel"
        Me.LblXmel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXmel.Size = New System.Drawing.Size(17, 17)
        Me.LblXmel.TabIndex = 14
        '
        'LblXpel
        '
        Me.LblXpel.BackColor = System.Drawing.SystemColors.Window
        Me.LblXpel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXpel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblXpel.Location = New System.Drawing.Point(8, 24)
        Me.LblXpel.Name = "LblXpel"
        Me.LblXpel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXpel.Size = New System.Drawing.Size(17, 17)
        Me.LblXpel.TabIndex = 13
        '
        'LblAlm1
        '
        Me.LblAlm1.BackColor = System.Drawing.SystemColors.Control
        Me.LblAlm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAlm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblAlm1.Location = New System.Drawing.Point(40, 88)
        Me.LblAlm1.Name = "LblAlm1"
        Me.LblAlm1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAlm1.Size = New System.Drawing.Size(49, 17)
        Me.LblAlm1.TabIndex = 12
        Me.LblAlm1.Text = "SVALM"
        '
        'LblMel1
        '
        Me.LblMel1.BackColor = System.Drawing.SystemColors.Control
        Me.LblMel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMel1.Location = New System.Drawing.Point(40, 56)
        Me.LblMel1.Name = "LblMel1"
        Me.LblMel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMel1.Size = New System.Drawing.Size(41, 17)
        Me.LblMel1.TabIndex = 11
        Me.LblMel1.Text = "-ELS"
        '
        'LblPel1
        '
        Me.LblPel1.BackColor = System.Drawing.SystemColors.Control
        Me.LblPel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPel1.Location = New System.Drawing.Point(40, 24)
        Me.LblPel1.Name = "LblPel1"
        Me.LblPel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPel1.Size = New System.Drawing.Size(41, 17)
        Me.LblPel1.TabIndex = 10
        Me.LblPel1.Text = "+ELS"
        '
        'LblXspd
        '
        Me.LblXspd.BackColor = System.Drawing.SystemColors.Control
        Me.LblXspd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblXspd.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXspd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXspd.Location = New System.Drawing.Point(432, 296)
        Me.LblXspd.Name = "LblXspd"
        Me.LblXspd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXspd.Size = New System.Drawing.Size(105, 17)
        Me.LblXspd.TabIndex = 81
        Me.LblXspd.Text = "0"
        Me.LblXspd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(368, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "合成速度"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(32, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(90, 15)
        Me.Label5.TabIndex = 79
        Me.Label5.Text = "Y軸終点位置"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(106, 15)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "動作速度(PPS)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(32, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "X軸終点位置"
        '
        'LblXint
        '
        Me.LblXint.BackColor = System.Drawing.SystemColors.Control
        Me.LblXint.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXint.Location = New System.Drawing.Point(16, 296)
        Me.LblXint.Name = "LblXint"
        Me.LblXint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXint.Size = New System.Drawing.Size(185, 25)
        Me.LblXint.TabIndex = 77
        '
        'LblXerr
        '
        Me.LblXerr.BackColor = System.Drawing.SystemColors.Control
        Me.LblXerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXerr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXerr.Location = New System.Drawing.Point(16, 328)
        Me.LblXerr.Name = "LblXerr"
        Me.LblXerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXerr.Size = New System.Drawing.Size(185, 25)
        Me.LblXerr.TabIndex = 76
        '
        'LinStsTmr
        '
        Me.LinStsTmr.Interval = 110
        '
        'DlgLin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 15)
        Me.ClientSize = New System.Drawing.Size(559, 403)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblYerr, Me.TxtYdstnc, Me.TxtFH, Me.BtnStp, Me.BtnLine, Me.TxtXdstnc, Me.FraYax, Me.FraXax, Me.LblXspd, Me.Label6, Me.Label5, Me.Label1, Me.Label4, Me.LblXint, Me.LblXerr})
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "DlgLin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ＸＹ軸直線補間動作"
        Me.FraYax.ResumeLayout(False)
        Me.PnlYEls.ResumeLayout(False)
        Me.PnlYAlm.ResumeLayout(False)
        Me.PnlYSvon.ResumeLayout(False)
        Me.FraXax.ResumeLayout(False)
        Me.PnlXSvon.ResumeLayout(False)
        Me.PnlXAlm.ResumeLayout(False)
        Me.PnlXEls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
