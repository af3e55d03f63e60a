<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NumLockOn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NumLockOn))
        Me.Timer1 = New System.Timers.Timer()
        Me.CB_NumLock = New System.Windows.Forms.CheckBox()
        Me.BTN_NumLock_umschalten = New System.Windows.Forms.Button()
        Me.CBTN_NumLockOn = New System.Windows.Forms.CheckBox()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_show = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.LBL_Info = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_Numlock = New System.Windows.Forms.TextBox()
        Me.CBTN_NumLockOff = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_CapsLock = New System.Windows.Forms.TextBox()
        Me.BTN_CapsLock_umschalten = New System.Windows.Forms.Button()
        Me.CBTN_CapsLockOff = New System.Windows.Forms.CheckBox()
        Me.CBTN_CapsLockOn = New System.Windows.Forms.CheckBox()
        Me.CB_CapsLock = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_ScrollLock = New System.Windows.Forms.TextBox()
        Me.BTN_ScrollLock_umschalten = New System.Windows.Forms.Button()
        Me.CBTN_ScrollLockOff = New System.Windows.Forms.CheckBox()
        Me.CBTN_ScrollLockOn = New System.Windows.Forms.CheckBox()
        Me.CB_ScrollLock = New System.Windows.Forms.CheckBox()
        Me.BTN_beenden = New System.Windows.Forms.Button()
        Me.BTN_Update = New System.Windows.Forms.Button()
        Me.BTN_Info = New System.Windows.Forms.Button()
        Me.BTN_speichern = New System.Windows.Forms.Button()
        Me.BTN_laden = New System.Windows.Forms.Button()
        Me.BTN_min = New System.Windows.Forms.Button()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000.0R
        Me.Timer1.SynchronizingObject = Me
        '
        'CB_NumLock
        '
        Me.CB_NumLock.AutoSize = True
        Me.CB_NumLock.Location = New System.Drawing.Point(4, 16)
        Me.CB_NumLock.Margin = New System.Windows.Forms.Padding(2)
        Me.CB_NumLock.Name = "CB_NumLock"
        Me.CB_NumLock.Size = New System.Drawing.Size(105, 17)
        Me.CB_NumLock.TabIndex = 4
        Me.CB_NumLock.Text = "NumLock-Status"
        Me.CB_NumLock.UseVisualStyleBackColor = True
        '
        'BTN_NumLock_umschalten
        '
        Me.BTN_NumLock_umschalten.Location = New System.Drawing.Point(4, 93)
        Me.BTN_NumLock_umschalten.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_NumLock_umschalten.Name = "BTN_NumLock_umschalten"
        Me.BTN_NumLock_umschalten.Size = New System.Drawing.Size(98, 23)
        Me.BTN_NumLock_umschalten.TabIndex = 5
        Me.BTN_NumLock_umschalten.Text = "umschalten"
        Me.BTN_NumLock_umschalten.UseVisualStyleBackColor = True
        '
        'CBTN_NumLockOn
        '
        Me.CBTN_NumLockOn.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBTN_NumLockOn.Location = New System.Drawing.Point(4, 38)
        Me.CBTN_NumLockOn.Name = "CBTN_NumLockOn"
        Me.CBTN_NumLockOn.Size = New System.Drawing.Size(98, 23)
        Me.CBTN_NumLockOn.TabIndex = 6
        Me.CBTN_NumLockOn.Text = "Auto An"
        Me.CBTN_NumLockOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTN_NumLockOn.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_show, Me.TSMI_hide, Me.TSMI_Close})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(177, 70)
        '
        'TSMI_show
        '
        Me.TSMI_show.Name = "TSMI_show"
        Me.TSMI_show.Size = New System.Drawing.Size(176, 22)
        Me.TSMI_show.Text = "Fenster anzeigen"
        '
        'TSMI_hide
        '
        Me.TSMI_hide.Name = "TSMI_hide"
        Me.TSMI_hide.Size = New System.Drawing.Size(176, 22)
        Me.TSMI_hide.Text = "Fenster ausblenden"
        '
        'TSMI_Close
        '
        Me.TSMI_Close.Name = "TSMI_Close"
        Me.TSMI_Close.Size = New System.Drawing.Size(176, 22)
        Me.TSMI_Close.Text = "Beenden"
        '
        'LBL_Info
        '
        Me.LBL_Info.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LBL_Info.Location = New System.Drawing.Point(9, 191)
        Me.LBL_Info.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LBL_Info.Name = "LBL_Info"
        Me.LBL_Info.Size = New System.Drawing.Size(344, 21)
        Me.LBL_Info.TabIndex = 7
        Me.LBL_Info.Text = "NumLockOn by Renvenor -- www.renvenor.de (c) 20xx"
        Me.LBL_Info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TB_Numlock)
        Me.GroupBox1.Controls.Add(Me.CBTN_NumLockOff)
        Me.GroupBox1.Controls.Add(Me.CB_NumLock)
        Me.GroupBox1.Controls.Add(Me.CBTN_NumLockOn)
        Me.GroupBox1.Controls.Add(Me.BTN_NumLock_umschalten)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 10)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(112, 150)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "NumLock"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 123)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "sec."
        '
        'TB_Numlock
        '
        Me.TB_Numlock.Location = New System.Drawing.Point(22, 120)
        Me.TB_Numlock.Margin = New System.Windows.Forms.Padding(2)
        Me.TB_Numlock.Name = "TB_Numlock"
        Me.TB_Numlock.Size = New System.Drawing.Size(38, 20)
        Me.TB_Numlock.TabIndex = 8
        '
        'CBTN_NumLockOff
        '
        Me.CBTN_NumLockOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBTN_NumLockOff.Location = New System.Drawing.Point(4, 67)
        Me.CBTN_NumLockOff.Name = "CBTN_NumLockOff"
        Me.CBTN_NumLockOff.Size = New System.Drawing.Size(98, 23)
        Me.CBTN_NumLockOff.TabIndex = 7
        Me.CBTN_NumLockOff.Text = "Auto Aus"
        Me.CBTN_NumLockOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTN_NumLockOff.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TB_CapsLock)
        Me.GroupBox2.Controls.Add(Me.BTN_CapsLock_umschalten)
        Me.GroupBox2.Controls.Add(Me.CBTN_CapsLockOff)
        Me.GroupBox2.Controls.Add(Me.CBTN_CapsLockOn)
        Me.GroupBox2.Controls.Add(Me.CB_CapsLock)
        Me.GroupBox2.Location = New System.Drawing.Point(126, 10)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(112, 150)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CapsLock"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 124)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "sec."
        '
        'TB_CapsLock
        '
        Me.TB_CapsLock.Location = New System.Drawing.Point(22, 120)
        Me.TB_CapsLock.Margin = New System.Windows.Forms.Padding(2)
        Me.TB_CapsLock.Name = "TB_CapsLock"
        Me.TB_CapsLock.Size = New System.Drawing.Size(38, 20)
        Me.TB_CapsLock.TabIndex = 11
        '
        'BTN_CapsLock_umschalten
        '
        Me.BTN_CapsLock_umschalten.Location = New System.Drawing.Point(4, 93)
        Me.BTN_CapsLock_umschalten.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_CapsLock_umschalten.Name = "BTN_CapsLock_umschalten"
        Me.BTN_CapsLock_umschalten.Size = New System.Drawing.Size(98, 23)
        Me.BTN_CapsLock_umschalten.TabIndex = 10
        Me.BTN_CapsLock_umschalten.Text = "umschalten"
        Me.BTN_CapsLock_umschalten.UseVisualStyleBackColor = True
        '
        'CBTN_CapsLockOff
        '
        Me.CBTN_CapsLockOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBTN_CapsLockOff.Location = New System.Drawing.Point(4, 66)
        Me.CBTN_CapsLockOff.Name = "CBTN_CapsLockOff"
        Me.CBTN_CapsLockOff.Size = New System.Drawing.Size(98, 23)
        Me.CBTN_CapsLockOff.TabIndex = 9
        Me.CBTN_CapsLockOff.Text = "Auto Aus"
        Me.CBTN_CapsLockOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTN_CapsLockOff.UseVisualStyleBackColor = True
        '
        'CBTN_CapsLockOn
        '
        Me.CBTN_CapsLockOn.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBTN_CapsLockOn.Location = New System.Drawing.Point(4, 38)
        Me.CBTN_CapsLockOn.Name = "CBTN_CapsLockOn"
        Me.CBTN_CapsLockOn.Size = New System.Drawing.Size(98, 23)
        Me.CBTN_CapsLockOn.TabIndex = 8
        Me.CBTN_CapsLockOn.Text = "Auto An"
        Me.CBTN_CapsLockOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTN_CapsLockOn.UseVisualStyleBackColor = True
        '
        'CB_CapsLock
        '
        Me.CB_CapsLock.AutoSize = True
        Me.CB_CapsLock.Location = New System.Drawing.Point(4, 16)
        Me.CB_CapsLock.Margin = New System.Windows.Forms.Padding(2)
        Me.CB_CapsLock.Name = "CB_CapsLock"
        Me.CB_CapsLock.Size = New System.Drawing.Size(107, 17)
        Me.CB_CapsLock.TabIndex = 7
        Me.CB_CapsLock.Text = "CapsLock-Status"
        Me.CB_CapsLock.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TB_ScrollLock)
        Me.GroupBox3.Controls.Add(Me.BTN_ScrollLock_umschalten)
        Me.GroupBox3.Controls.Add(Me.CBTN_ScrollLockOff)
        Me.GroupBox3.Controls.Add(Me.CBTN_ScrollLockOn)
        Me.GroupBox3.Controls.Add(Me.CB_ScrollLock)
        Me.GroupBox3.Location = New System.Drawing.Point(243, 10)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(112, 150)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ScrollLock"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(64, 124)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "sec."
        '
        'TB_ScrollLock
        '
        Me.TB_ScrollLock.Location = New System.Drawing.Point(22, 120)
        Me.TB_ScrollLock.Margin = New System.Windows.Forms.Padding(2)
        Me.TB_ScrollLock.Name = "TB_ScrollLock"
        Me.TB_ScrollLock.Size = New System.Drawing.Size(38, 20)
        Me.TB_ScrollLock.TabIndex = 12
        '
        'BTN_ScrollLock_umschalten
        '
        Me.BTN_ScrollLock_umschalten.Location = New System.Drawing.Point(4, 93)
        Me.BTN_ScrollLock_umschalten.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ScrollLock_umschalten.Name = "BTN_ScrollLock_umschalten"
        Me.BTN_ScrollLock_umschalten.Size = New System.Drawing.Size(98, 23)
        Me.BTN_ScrollLock_umschalten.TabIndex = 11
        Me.BTN_ScrollLock_umschalten.Text = "umschalten"
        Me.BTN_ScrollLock_umschalten.UseVisualStyleBackColor = True
        '
        'CBTN_ScrollLockOff
        '
        Me.CBTN_ScrollLockOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBTN_ScrollLockOff.Location = New System.Drawing.Point(4, 67)
        Me.CBTN_ScrollLockOff.Name = "CBTN_ScrollLockOff"
        Me.CBTN_ScrollLockOff.Size = New System.Drawing.Size(98, 23)
        Me.CBTN_ScrollLockOff.TabIndex = 10
        Me.CBTN_ScrollLockOff.Text = "Auto Aus"
        Me.CBTN_ScrollLockOff.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CBTN_ScrollLockOff.UseVisualStyleBackColor = True
        '
        'CBTN_ScrollLockOn
        '
        Me.CBTN_ScrollLockOn.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBTN_ScrollLockOn.Location = New System.Drawing.Point(4, 38)
        Me.CBTN_ScrollLockOn.Name = "CBTN_ScrollLockOn"
        Me.CBTN_ScrollLockOn.Size = New System.Drawing.Size(98, 23)
        Me.CBTN_ScrollLockOn.TabIndex = 9
        Me.CBTN_ScrollLockOn.Text = "Auto An"
        Me.CBTN_ScrollLockOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTN_ScrollLockOn.UseVisualStyleBackColor = True
        '
        'CB_ScrollLock
        '
        Me.CB_ScrollLock.AutoSize = True
        Me.CB_ScrollLock.Location = New System.Drawing.Point(4, 16)
        Me.CB_ScrollLock.Margin = New System.Windows.Forms.Padding(2)
        Me.CB_ScrollLock.Name = "CB_ScrollLock"
        Me.CB_ScrollLock.Size = New System.Drawing.Size(109, 17)
        Me.CB_ScrollLock.TabIndex = 8
        Me.CB_ScrollLock.Text = "ScrollLock-Status"
        Me.CB_ScrollLock.UseVisualStyleBackColor = True
        '
        'BTN_beenden
        '
        Me.BTN_beenden.Location = New System.Drawing.Point(290, 163)
        Me.BTN_beenden.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_beenden.Name = "BTN_beenden"
        Me.BTN_beenden.Size = New System.Drawing.Size(65, 23)
        Me.BTN_beenden.TabIndex = 12
        Me.BTN_beenden.Text = "beenden"
        Me.BTN_beenden.UseVisualStyleBackColor = True
        '
        'BTN_Update
        '
        Me.BTN_Update.Location = New System.Drawing.Point(176, 163)
        Me.BTN_Update.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_Update.Name = "BTN_Update"
        Me.BTN_Update.Size = New System.Drawing.Size(65, 23)
        Me.BTN_Update.TabIndex = 13
        Me.BTN_Update.Text = "Update"
        Me.BTN_Update.UseVisualStyleBackColor = True
        '
        'BTN_Info
        '
        Me.BTN_Info.Location = New System.Drawing.Point(147, 163)
        Me.BTN_Info.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_Info.Name = "BTN_Info"
        Me.BTN_Info.Size = New System.Drawing.Size(25, 23)
        Me.BTN_Info.TabIndex = 14
        Me.BTN_Info.Text = "?"
        Me.BTN_Info.UseVisualStyleBackColor = True
        '
        'BTN_speichern
        '
        Me.BTN_speichern.Location = New System.Drawing.Point(78, 163)
        Me.BTN_speichern.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_speichern.Name = "BTN_speichern"
        Me.BTN_speichern.Size = New System.Drawing.Size(65, 23)
        Me.BTN_speichern.TabIndex = 15
        Me.BTN_speichern.Text = "speichern"
        Me.BTN_speichern.UseVisualStyleBackColor = True
        '
        'BTN_laden
        '
        Me.BTN_laden.Location = New System.Drawing.Point(9, 163)
        Me.BTN_laden.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_laden.Name = "BTN_laden"
        Me.BTN_laden.Size = New System.Drawing.Size(65, 23)
        Me.BTN_laden.TabIndex = 16
        Me.BTN_laden.Text = "laden"
        Me.BTN_laden.UseVisualStyleBackColor = True
        '
        'BTN_min
        '
        Me.BTN_min.Location = New System.Drawing.Point(245, 163)
        Me.BTN_min.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_min.Name = "BTN_min"
        Me.BTN_min.Size = New System.Drawing.Size(41, 23)
        Me.BTN_min.TabIndex = 17
        Me.BTN_min.Text = "↓"
        Me.BTN_min.UseVisualStyleBackColor = True
        '
        'NumLockOn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 221)
        Me.Controls.Add(Me.BTN_min)
        Me.Controls.Add(Me.BTN_laden)
        Me.Controls.Add(Me.BTN_speichern)
        Me.Controls.Add(Me.BTN_Info)
        Me.Controls.Add(Me.BTN_Update)
        Me.Controls.Add(Me.BTN_beenden)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LBL_Info)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(380, 258)
        Me.Name = "NumLockOn"
        Me.ShowInTaskbar = False
        Me.Text = "NumLockOn"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Timer1 As Timers.Timer
    Friend WithEvents CB_NumLock As CheckBox
    Friend WithEvents BTN_NumLock_umschalten As Button
    Friend WithEvents CBTN_NumLockOn As CheckBox
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TSMI_show As ToolStripMenuItem
    Friend WithEvents TSMI_Close As ToolStripMenuItem
    Friend WithEvents LBL_Info As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CB_ScrollLock As CheckBox
    Friend WithEvents CB_CapsLock As CheckBox
    Friend WithEvents CBTN_ScrollLockOn As CheckBox
    Friend WithEvents CBTN_CapsLockOn As CheckBox
    Friend WithEvents BTN_ScrollLock_umschalten As Button
    Friend WithEvents CBTN_ScrollLockOff As CheckBox
    Friend WithEvents BTN_CapsLock_umschalten As Button
    Friend WithEvents CBTN_CapsLockOff As CheckBox
    Friend WithEvents CBTN_NumLockOff As CheckBox
    Friend WithEvents BTN_Info As Button
    Friend WithEvents BTN_Update As Button
    Friend WithEvents BTN_beenden As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents TB_ScrollLock As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TB_CapsLock As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TB_Numlock As TextBox
    Friend WithEvents BTN_laden As Button
    Friend WithEvents BTN_speichern As Button
    Friend WithEvents BTN_min As Button
    Friend WithEvents TSMI_hide As ToolStripMenuItem
End Class
