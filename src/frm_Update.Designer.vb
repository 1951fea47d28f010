<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Update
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Update))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txt_MainFirmware = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_DisplayFirmware = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_BootFuses = New System.Windows.Forms.TextBox()
        Me.txt_BootLock = New System.Windows.Forms.TextBox()
        Me.txt_BootVersion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gb_Update = New System.Windows.Forms.GroupBox()
        Me.l_Progress = New System.Windows.Forms.Label()
        Me.pb_UpdateState = New System.Windows.Forms.ProgressBar()
        Me.cmd_Update = New System.Windows.Forms.Button()
        Me.gb_Firmware = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txt_Firmware = New System.Windows.Forms.TextBox()
        Me.cmd_OpenMainFirmware = New System.Windows.Forms.Button()
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_FactoryReset = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gb_Update.SuspendLayout()
        Me.gb_Firmware.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.txt_MainFirmware)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txt_DisplayFirmware)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'txt_MainFirmware
        '
        resources.ApplyResources(Me.txt_MainFirmware, "txt_MainFirmware")
        Me.txt_MainFirmware.Name = "txt_MainFirmware"
        Me.txt_MainFirmware.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txt_DisplayFirmware
        '
        resources.ApplyResources(Me.txt_DisplayFirmware, "txt_DisplayFirmware")
        Me.txt_DisplayFirmware.Name = "txt_DisplayFirmware"
        Me.txt_DisplayFirmware.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.txt_BootFuses)
        Me.GroupBox3.Controls.Add(Me.txt_BootLock)
        Me.GroupBox3.Controls.Add(Me.txt_BootVersion)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txt_BootFuses
        '
        resources.ApplyResources(Me.txt_BootFuses, "txt_BootFuses")
        Me.txt_BootFuses.Name = "txt_BootFuses"
        Me.txt_BootFuses.ReadOnly = True
        '
        'txt_BootLock
        '
        resources.ApplyResources(Me.txt_BootLock, "txt_BootLock")
        Me.txt_BootLock.Name = "txt_BootLock"
        Me.txt_BootLock.ReadOnly = True
        '
        'txt_BootVersion
        '
        resources.ApplyResources(Me.txt_BootVersion, "txt_BootVersion")
        Me.txt_BootVersion.Name = "txt_BootVersion"
        Me.txt_BootVersion.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'gb_Update
        '
        resources.ApplyResources(Me.gb_Update, "gb_Update")
        Me.gb_Update.Controls.Add(Me.l_Progress)
        Me.gb_Update.Controls.Add(Me.pb_UpdateState)
        Me.gb_Update.Controls.Add(Me.cmd_Update)
        Me.gb_Update.Name = "gb_Update"
        Me.gb_Update.TabStop = False
        '
        'l_Progress
        '
        resources.ApplyResources(Me.l_Progress, "l_Progress")
        Me.l_Progress.Name = "l_Progress"
        '
        'pb_UpdateState
        '
        resources.ApplyResources(Me.pb_UpdateState, "pb_UpdateState")
        Me.pb_UpdateState.Name = "pb_UpdateState"
        '
        'cmd_Update
        '
        resources.ApplyResources(Me.cmd_Update, "cmd_Update")
        Me.cmd_Update.Name = "cmd_Update"
        Me.cmd_Update.UseVisualStyleBackColor = True
        '
        'gb_Firmware
        '
        resources.ApplyResources(Me.gb_Firmware, "gb_Firmware")
        Me.gb_Firmware.Controls.Add(Me.Panel3)
        Me.gb_Firmware.Controls.Add(Me.Panel1)
        Me.gb_Firmware.Name = "gb_Firmware"
        Me.gb_Firmware.TabStop = False
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.txt_Firmware)
        Me.Panel1.Controls.Add(Me.cmd_OpenMainFirmware)
        Me.Panel1.Name = "Panel1"
        '
        'txt_Firmware
        '
        resources.ApplyResources(Me.txt_Firmware, "txt_Firmware")
        Me.txt_Firmware.Name = "txt_Firmware"
        '
        'cmd_OpenMainFirmware
        '
        resources.ApplyResources(Me.cmd_OpenMainFirmware, "cmd_OpenMainFirmware")
        Me.cmd_OpenMainFirmware.Name = "cmd_OpenMainFirmware"
        Me.cmd_OpenMainFirmware.UseVisualStyleBackColor = True
        '
        'cmd_OK
        '
        resources.ApplyResources(Me.cmd_OK, "cmd_OK")
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'cmd_FactoryReset
        '
        resources.ApplyResources(Me.cmd_FactoryReset, "cmd_FactoryReset")
        Me.cmd_FactoryReset.Name = "cmd_FactoryReset"
        Me.cmd_FactoryReset.UseVisualStyleBackColor = True
        '
        'frm_Update
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_FactoryReset)
        Me.Controls.Add(Me.cmd_OK)
        Me.Controls.Add(Me.gb_Update)
        Me.Controls.Add(Me.gb_Firmware)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_Update"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gb_Update.ResumeLayout(False)
        Me.gb_Firmware.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_MainFirmware As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_DisplayFirmware As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_BootFuses As System.Windows.Forms.TextBox
    Friend WithEvents txt_BootLock As System.Windows.Forms.TextBox
    Friend WithEvents txt_BootVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gb_Update As System.Windows.Forms.GroupBox
    Friend WithEvents l_Progress As System.Windows.Forms.Label
    Friend WithEvents pb_UpdateState As System.Windows.Forms.ProgressBar
    Friend WithEvents cmd_Update As System.Windows.Forms.Button
    Friend WithEvents gb_Firmware As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txt_Firmware As System.Windows.Forms.TextBox
    Friend WithEvents cmd_OpenMainFirmware As System.Windows.Forms.Button
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmd_FactoryReset As System.Windows.Forms.Button

End Class
