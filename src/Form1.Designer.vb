Partial Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーによって生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ToolTip1.Active = True
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.CommandVIEW = New System.Windows.Forms.Button
		Me.TextFILE = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.TextFAX = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.CommandCancel = New System.Windows.Forms.Button
		Me.CommandOK = New System.Windows.Forms.Button
		Me.SFCSSendFax1 = New AxSFCSLib.AxSFCSSendFax
		Me.SFCSEnv1 = New AxSFCSLib.AxSFCSEnv
		CType(Me.SFCSSendFax1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SFCSEnv1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Text = "印刷結果のＦＡＸ送信"
		Me.ClientSize = New System.Drawing.Size(505, 233)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "Form1"
		Me.Frame1.Size = New System.Drawing.Size(473, 153)
		Me.Frame1.Location = New System.Drawing.Point(16, 64)
		Me.Frame1.TabIndex = 2
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Enabled = True
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Visible = True
		Me.Frame1.Name = "Frame1"
		Me.Frame2.Text = "印刷結果"
		Me.Frame2.Size = New System.Drawing.Size(441, 89)
		Me.Frame2.Location = New System.Drawing.Point(16, 48)
		Me.Frame2.TabIndex = 6
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Enabled = True
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Visible = True
		Me.Frame2.Name = "Frame2"
		Me.CommandVIEW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CommandVIEW.Text = "表示(&V)"
		Me.CommandVIEW.Size = New System.Drawing.Size(89, 25)
		Me.CommandVIEW.Location = New System.Drawing.Point(336, 48)
		Me.CommandVIEW.TabIndex = 9
		Me.CommandVIEW.BackColor = System.Drawing.SystemColors.Control
		Me.CommandVIEW.CausesValidation = True
		Me.CommandVIEW.Enabled = True
		Me.CommandVIEW.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandVIEW.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandVIEW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandVIEW.TabStop = True
		Me.CommandVIEW.Name = "CommandVIEW"
		Me.TextFILE.AutoSize = False
		Me.TextFILE.BackColor = System.Drawing.SystemColors.Control
		Me.TextFILE.Size = New System.Drawing.Size(337, 18)
		Me.TextFILE.Location = New System.Drawing.Point(88, 24)
		Me.TextFILE.ReadOnly = True
		Me.TextFILE.TabIndex = 8
		Me.TextFILE.AcceptsReturn = True
		Me.TextFILE.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.TextFILE.CausesValidation = True
		Me.TextFILE.Enabled = True
		Me.TextFILE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextFILE.HideSelection = True
		Me.TextFILE.MaxLength = 0
		Me.TextFILE.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextFILE.MultiLine = False
		Me.TextFILE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextFILE.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.TextFILE.TabStop = True
		Me.TextFILE.Visible = True
		Me.TextFILE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TextFILE.Name = "TextFILE"
		Me.Label3.Text = "ファイル名:"
		Me.Label3.Size = New System.Drawing.Size(65, 17)
		Me.Label3.Location = New System.Drawing.Point(16, 24)
		Me.Label3.TabIndex = 7
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Enabled = True
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.UseMnemonic = True
		Me.Label3.Visible = True
		Me.Label3.AutoSize = False
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label3.Name = "Label3"
		Me.TextFAX.AutoSize = False
		Me.TextFAX.Size = New System.Drawing.Size(201, 18)
		Me.TextFAX.Location = New System.Drawing.Point(104, 24)
		Me.TextFAX.TabIndex = 4
		Me.TextFAX.AcceptsReturn = True
		Me.TextFAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.TextFAX.BackColor = System.Drawing.SystemColors.Window
		Me.TextFAX.CausesValidation = True
		Me.TextFAX.Enabled = True
		Me.TextFAX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextFAX.HideSelection = True
		Me.TextFAX.ReadOnly = False
		Me.TextFAX.MaxLength = 0
		Me.TextFAX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextFAX.MultiLine = False
		Me.TextFAX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextFAX.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.TextFAX.TabStop = True
		Me.TextFAX.Visible = True
		Me.TextFAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TextFAX.Name = "TextFAX"
		Me.Label2.Text = "← ( 例: 03-1234-5678 )"
		Me.Label2.Size = New System.Drawing.Size(137, 17)
		Me.Label2.Location = New System.Drawing.Point(320, 24)
		Me.Label2.TabIndex = 5
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Label1.Text = "ＦＡＸ番号(&F):"
		Me.Label1.Size = New System.Drawing.Size(73, 17)
		Me.Label1.Location = New System.Drawing.Point(16, 24)
		Me.Label1.TabIndex = 3
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.CommandCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CommandCancel.Text = "キャンセル"
		Me.CommandCancel.Size = New System.Drawing.Size(89, 25)
		Me.CommandCancel.Location = New System.Drawing.Point(400, 16)
		Me.CommandCancel.TabIndex = 1
		Me.CommandCancel.BackColor = System.Drawing.SystemColors.Control
		Me.CommandCancel.CausesValidation = True
		Me.CommandCancel.Enabled = True
		Me.CommandCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandCancel.TabStop = True
		Me.CommandCancel.Name = "CommandCancel"
		Me.CommandOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CommandOK.Text = "ＦＡＸ送信(&S)"
		Me.AcceptButton = Me.CommandOK
		Me.CommandOK.Size = New System.Drawing.Size(113, 41)
		Me.CommandOK.Location = New System.Drawing.Point(16, 16)
		Me.CommandOK.TabIndex = 0
		Me.CommandOK.BackColor = System.Drawing.SystemColors.Control
		Me.CommandOK.CausesValidation = True
		Me.CommandOK.Enabled = True
		Me.CommandOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandOK.TabStop = True
		Me.CommandOK.Name = "CommandOK"
		Me.SFCSSendFax1.OcxState = CType(resources.GetObject("SFCSSendFax1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.SFCSSendFax1.Location = New System.Drawing.Point(192, 16)
		Me.SFCSSendFax1.Name = "SFCSSendFax1"
		Me.SFCSEnv1.OcxState = CType(resources.GetObject("SFCSEnv1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.SFCSEnv1.Location = New System.Drawing.Point(152, 16)
		Me.SFCSEnv1.Name = "SFCSEnv1"
		Me.Controls.Add(Frame1)
		Me.Controls.Add(CommandCancel)
		Me.Controls.Add(CommandOK)
		Me.Controls.Add(SFCSSendFax1)
		Me.Controls.Add(SFCSEnv1)
		Me.Frame1.Controls.Add(Frame2)
		Me.Frame1.Controls.Add(TextFAX)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(Label1)
		Me.Frame2.Controls.Add(CommandVIEW)
		Me.Frame2.Controls.Add(TextFILE)
		Me.Frame2.Controls.Add(Label3)
		CType(Me.SFCSEnv1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SFCSSendFax1, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CommandVIEW As System.Windows.Forms.Button
	Public WithEvents TextFILE As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TextFAX As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CommandCancel As System.Windows.Forms.Button
	Public WithEvents CommandOK As System.Windows.Forms.Button
	Public WithEvents SFCSSendFax1 As AxSFCSLib.AxSFCSSendFax
	Public WithEvents SFCSEnv1 As AxSFCSLib.AxSFCSEnv
#End Region 
End Class
