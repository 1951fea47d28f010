<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.l_State = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_Connect = New System.Windows.Forms.Button()
        Me.cmd_Update = New System.Windows.Forms.Button()
        Me.cmd_WiFiConfig = New System.Windows.Forms.Button()
        Me.cmd_DCCConfig = New System.Windows.Forms.Button()
        Me.cmd_DisplayConfig = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_ToolUpdate = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.l_State})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'l_State
        '
        resources.ApplyResources(Me.l_State, "l_State")
        Me.l_State.Name = "l_State"
        '
        'Timer1
        '
        '
        'cmd_Connect
        '
        resources.ApplyResources(Me.cmd_Connect, "cmd_Connect")
        Me.cmd_Connect.Name = "cmd_Connect"
        Me.cmd_Connect.UseVisualStyleBackColor = True
        '
        'cmd_Update
        '
        resources.ApplyResources(Me.cmd_Update, "cmd_Update")
        Me.cmd_Update.Name = "cmd_Update"
        Me.cmd_Update.UseVisualStyleBackColor = True
        '
        'cmd_WiFiConfig
        '
        resources.ApplyResources(Me.cmd_WiFiConfig, "cmd_WiFiConfig")
        Me.cmd_WiFiConfig.Name = "cmd_WiFiConfig"
        Me.cmd_WiFiConfig.UseVisualStyleBackColor = True
        '
        'cmd_DCCConfig
        '
        resources.ApplyResources(Me.cmd_DCCConfig, "cmd_DCCConfig")
        Me.cmd_DCCConfig.Name = "cmd_DCCConfig"
        Me.cmd_DCCConfig.UseVisualStyleBackColor = True
        '
        'cmd_DisplayConfig
        '
        resources.ApplyResources(Me.cmd_DisplayConfig, "cmd_DisplayConfig")
        Me.cmd_DisplayConfig.Name = "cmd_DisplayConfig"
        Me.cmd_DisplayConfig.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.cmd_ToolUpdate)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Name = "Panel1"
        '
        'cmd_ToolUpdate
        '
        resources.ApplyResources(Me.cmd_ToolUpdate, "cmd_ToolUpdate")
        Me.cmd_ToolUpdate.Name = "cmd_ToolUpdate"
        Me.cmd_ToolUpdate.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = My.Resources.SOLDERA_transparent
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'frm_Main
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_DisplayConfig)
        Me.Controls.Add(Me.cmd_DCCConfig)
        Me.Controls.Add(Me.cmd_WiFiConfig)
        Me.Controls.Add(Me.cmd_Update)
        Me.Controls.Add(Me.cmd_Connect)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frm_Main"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents l_State As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmd_Connect As System.Windows.Forms.Button
    Friend WithEvents cmd_Update As System.Windows.Forms.Button
    Friend WithEvents cmd_WiFiConfig As System.Windows.Forms.Button
    Friend WithEvents cmd_DCCConfig As System.Windows.Forms.Button
    Friend WithEvents cmd_DisplayConfig As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_ToolUpdate As System.Windows.Forms.Button

End Class
