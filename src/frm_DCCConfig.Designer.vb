<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DCCConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_DCCConfig))
        Me.gb_DCC = New System.Windows.Forms.GroupBox()
        Me.num_DCC_Address = New System.Windows.Forms.NumericUpDown()
        Me.num_Lok_Address = New System.Windows.Forms.NumericUpDown()
        Me.chk_Lok_Address_Auto = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Set = New System.Windows.Forms.Button()
        Me.cmd_Cancel = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gb_DCC.SuspendLayout()
        CType(Me.num_DCC_Address, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_Lok_Address, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gb_DCC
        '
        resources.ApplyResources(Me.gb_DCC, "gb_DCC")
        Me.gb_DCC.BackColor = System.Drawing.SystemColors.Control
        Me.gb_DCC.Controls.Add(Me.num_DCC_Address)
        Me.gb_DCC.Controls.Add(Me.num_Lok_Address)
        Me.gb_DCC.Controls.Add(Me.chk_Lok_Address_Auto)
        Me.gb_DCC.Controls.Add(Me.Label3)
        Me.gb_DCC.Controls.Add(Me.Label1)
        Me.gb_DCC.Name = "gb_DCC"
        Me.gb_DCC.TabStop = False
        '
        'num_DCC_Address
        '
        resources.ApplyResources(Me.num_DCC_Address, "num_DCC_Address")
        Me.num_DCC_Address.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.num_DCC_Address.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.num_DCC_Address.Name = "num_DCC_Address"
        Me.num_DCC_Address.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'num_Lok_Address
        '
        resources.ApplyResources(Me.num_Lok_Address, "num_Lok_Address")
        Me.num_Lok_Address.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.num_Lok_Address.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.num_Lok_Address.Name = "num_Lok_Address"
        Me.num_Lok_Address.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'chk_Lok_Address_Auto
        '
        resources.ApplyResources(Me.chk_Lok_Address_Auto, "chk_Lok_Address_Auto")
        Me.chk_Lok_Address_Auto.Checked = True
        Me.chk_Lok_Address_Auto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Lok_Address_Auto.Name = "chk_Lok_Address_Auto"
        Me.chk_Lok_Address_Auto.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'frm_DCCConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_Cancel)
        Me.Controls.Add(Me.cmd_Set)
        Me.Controls.Add(Me.gb_DCC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_DCCConfig"
        Me.gb_DCC.ResumeLayout(False)
        Me.gb_DCC.PerformLayout()
        CType(Me.num_DCC_Address, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_Lok_Address, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gb_DCC As System.Windows.Forms.GroupBox
    Friend WithEvents num_DCC_Address As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_Lok_Address As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_Lok_Address_Auto As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Set As System.Windows.Forms.Button
    Friend WithEvents cmd_Cancel As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
