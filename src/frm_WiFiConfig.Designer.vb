<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_WiFiConfig
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_WiFiConfig))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_StationEnable = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_Station_Password = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_Station_SSID = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.num_AP_Channel = New System.Windows.Forms.NumericUpDown()
        Me.chk_AutoChannel = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_AP_Password = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_AP_SSID = New System.Windows.Forms.TextBox()
        Me.cmd_Set = New System.Windows.Forms.Button()
        Me.cmd_Cancel = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.num_AP_Channel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.chk_StationEnable)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txt_Station_Password)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_Station_SSID)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chk_StationEnable
        '
        resources.ApplyResources(Me.chk_StationEnable, "chk_StationEnable")
        Me.chk_StationEnable.Name = "chk_StationEnable"
        Me.chk_StationEnable.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txt_Station_Password
        '
        resources.ApplyResources(Me.txt_Station_Password, "txt_Station_Password")
        Me.txt_Station_Password.Name = "txt_Station_Password"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txt_Station_SSID
        '
        resources.ApplyResources(Me.txt_Station_SSID, "txt_Station_SSID")
        Me.txt_Station_SSID.Name = "txt_Station_SSID"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.num_AP_Channel)
        Me.GroupBox1.Controls.Add(Me.chk_AutoChannel)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_AP_Password)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_AP_SSID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'num_AP_Channel
        '
        resources.ApplyResources(Me.num_AP_Channel, "num_AP_Channel")
        Me.num_AP_Channel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.num_AP_Channel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_AP_Channel.Name = "num_AP_Channel"
        Me.num_AP_Channel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_AutoChannel
        '
        resources.ApplyResources(Me.chk_AutoChannel, "chk_AutoChannel")
        Me.chk_AutoChannel.Checked = True
        Me.chk_AutoChannel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AutoChannel.Name = "chk_AutoChannel"
        Me.chk_AutoChannel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txt_AP_Password
        '
        resources.ApplyResources(Me.txt_AP_Password, "txt_AP_Password")
        Me.txt_AP_Password.Name = "txt_AP_Password"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txt_AP_SSID
        '
        resources.ApplyResources(Me.txt_AP_SSID, "txt_AP_SSID")
        Me.txt_AP_SSID.Name = "txt_AP_SSID"
        '
        'cmd_Set
        '
        resources.ApplyResources(Me.cmd_Set, "cmd_Set")
        Me.cmd_Set.Name = "cmd_Set"
        Me.cmd_Set.UseVisualStyleBackColor = True
        '
        'cmd_Cancel
        '
        resources.ApplyResources(Me.cmd_Cancel, "cmd_Cancel")
        Me.cmd_Cancel.Name = "cmd_Cancel"
        Me.cmd_Cancel.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'frm_WiFiConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_Cancel)
        Me.Controls.Add(Me.cmd_Set)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_WiFiConfig"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.num_AP_Channel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Station_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_Station_SSID As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents num_AP_Channel As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_AutoChannel As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_AP_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_AP_SSID As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Set As System.Windows.Forms.Button
    Friend WithEvents cmd_Cancel As System.Windows.Forms.Button
    Friend WithEvents chk_StationEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
