<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisplayLayout_Small
    Inherits System.Windows.Forms.UserControl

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
        Me.p_1 = New System.Windows.Forms.Panel()
        Me.l_Value1 = New System.Windows.Forms.Label()
        Me.l_Label1 = New System.Windows.Forms.Label()
        Me.p_2 = New System.Windows.Forms.Panel()
        Me.l_Value2 = New System.Windows.Forms.Label()
        Me.l_Label2 = New System.Windows.Forms.Label()
        Me.p_3 = New System.Windows.Forms.Panel()
        Me.l_Value3 = New System.Windows.Forms.Label()
        Me.l_Label3 = New System.Windows.Forms.Label()
        Me.p_4 = New System.Windows.Forms.Panel()
        Me.l_Value4 = New System.Windows.Forms.Label()
        Me.l_Label4 = New System.Windows.Forms.Label()
        Me.p_5 = New System.Windows.Forms.Panel()
        Me.l_Value5 = New System.Windows.Forms.Label()
        Me.l_Label5 = New System.Windows.Forms.Label()
        Me.p_6 = New System.Windows.Forms.Panel()
        Me.l_Value6 = New System.Windows.Forms.Label()
        Me.l_Label6 = New System.Windows.Forms.Label()
        Me.p_1.SuspendLayout()
        Me.p_2.SuspendLayout()
        Me.p_3.SuspendLayout()
        Me.p_4.SuspendLayout()
        Me.p_5.SuspendLayout()
        Me.p_6.SuspendLayout()
        Me.SuspendLayout()
        '
        'p_1
        '
        Me.p_1.BackColor = System.Drawing.Color.Black
        Me.p_1.Controls.Add(Me.l_Value1)
        Me.p_1.Controls.Add(Me.l_Label1)
        Me.p_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.p_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_1.Location = New System.Drawing.Point(0, 0)
        Me.p_1.Name = "p_1"
        Me.p_1.Size = New System.Drawing.Size(192, 16)
        Me.p_1.TabIndex = 12
        '
        'l_Value1
        '
        Me.l_Value1.Dock = System.Windows.Forms.DockStyle.Right
        Me.l_Value1.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Value1.ForeColor = System.Drawing.Color.Gold
        Me.l_Value1.Location = New System.Drawing.Point(102, 0)
        Me.l_Value1.Name = "l_Value1"
        Me.l_Value1.Size = New System.Drawing.Size(90, 16)
        Me.l_Value1.TabIndex = 1
        '
        'l_Label1
        '
        Me.l_Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.l_Label1.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Label1.ForeColor = System.Drawing.Color.Gold
        Me.l_Label1.Location = New System.Drawing.Point(0, 0)
        Me.l_Label1.Name = "l_Label1"
        Me.l_Label1.Size = New System.Drawing.Size(90, 16)
        Me.l_Label1.TabIndex = 0
        '
        'p_2
        '
        Me.p_2.BackColor = System.Drawing.Color.Black
        Me.p_2.Controls.Add(Me.l_Value2)
        Me.p_2.Controls.Add(Me.l_Label2)
        Me.p_2.Dock = System.Windows.Forms.DockStyle.Top
        Me.p_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_2.Location = New System.Drawing.Point(0, 16)
        Me.p_2.Name = "p_2"
        Me.p_2.Size = New System.Drawing.Size(192, 16)
        Me.p_2.TabIndex = 13
        '
        'l_Value2
        '
        Me.l_Value2.Dock = System.Windows.Forms.DockStyle.Right
        Me.l_Value2.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Value2.ForeColor = System.Drawing.Color.Gold
        Me.l_Value2.Location = New System.Drawing.Point(102, 0)
        Me.l_Value2.Name = "l_Value2"
        Me.l_Value2.Size = New System.Drawing.Size(90, 16)
        Me.l_Value2.TabIndex = 1
        '
        'l_Label2
        '
        Me.l_Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.l_Label2.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Label2.ForeColor = System.Drawing.Color.Gold
        Me.l_Label2.Location = New System.Drawing.Point(0, 0)
        Me.l_Label2.Name = "l_Label2"
        Me.l_Label2.Size = New System.Drawing.Size(90, 16)
        Me.l_Label2.TabIndex = 0
        '
        'p_3
        '
        Me.p_3.BackColor = System.Drawing.Color.Black
        Me.p_3.Controls.Add(Me.l_Value3)
        Me.p_3.Controls.Add(Me.l_Label3)
        Me.p_3.Dock = System.Windows.Forms.DockStyle.Top
        Me.p_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_3.Location = New System.Drawing.Point(0, 32)
        Me.p_3.Name = "p_3"
        Me.p_3.Size = New System.Drawing.Size(192, 16)
        Me.p_3.TabIndex = 14
        '
        'l_Value3
        '
        Me.l_Value3.Dock = System.Windows.Forms.DockStyle.Right
        Me.l_Value3.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Value3.ForeColor = System.Drawing.Color.Gold
        Me.l_Value3.Location = New System.Drawing.Point(102, 0)
        Me.l_Value3.Name = "l_Value3"
        Me.l_Value3.Size = New System.Drawing.Size(90, 16)
        Me.l_Value3.TabIndex = 1
        '
        'l_Label3
        '
        Me.l_Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.l_Label3.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Label3.ForeColor = System.Drawing.Color.Gold
        Me.l_Label3.Location = New System.Drawing.Point(0, 0)
        Me.l_Label3.Name = "l_Label3"
        Me.l_Label3.Size = New System.Drawing.Size(90, 16)
        Me.l_Label3.TabIndex = 0
        '
        'p_4
        '
        Me.p_4.BackColor = System.Drawing.Color.Black
        Me.p_4.Controls.Add(Me.l_Value4)
        Me.p_4.Controls.Add(Me.l_Label4)
        Me.p_4.Dock = System.Windows.Forms.DockStyle.Top
        Me.p_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_4.Location = New System.Drawing.Point(0, 48)
        Me.p_4.Name = "p_4"
        Me.p_4.Size = New System.Drawing.Size(192, 16)
        Me.p_4.TabIndex = 15
        '
        'l_Value4
        '
        Me.l_Value4.Dock = System.Windows.Forms.DockStyle.Right
        Me.l_Value4.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Value4.ForeColor = System.Drawing.Color.Gold
        Me.l_Value4.Location = New System.Drawing.Point(102, 0)
        Me.l_Value4.Name = "l_Value4"
        Me.l_Value4.Size = New System.Drawing.Size(90, 16)
        Me.l_Value4.TabIndex = 1
        '
        'l_Label4
        '
        Me.l_Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.l_Label4.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Label4.ForeColor = System.Drawing.Color.Gold
        Me.l_Label4.Location = New System.Drawing.Point(0, 0)
        Me.l_Label4.Name = "l_Label4"
        Me.l_Label4.Size = New System.Drawing.Size(90, 16)
        Me.l_Label4.TabIndex = 0
        '
        'p_5
        '
        Me.p_5.BackColor = System.Drawing.Color.Black
        Me.p_5.Controls.Add(Me.l_Value5)
        Me.p_5.Controls.Add(Me.l_Label5)
        Me.p_5.Dock = System.Windows.Forms.DockStyle.Top
        Me.p_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_5.Location = New System.Drawing.Point(0, 64)
        Me.p_5.Name = "p_5"
        Me.p_5.Size = New System.Drawing.Size(192, 16)
        Me.p_5.TabIndex = 16
        '
        'l_Value5
        '
        Me.l_Value5.Dock = System.Windows.Forms.DockStyle.Right
        Me.l_Value5.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Value5.ForeColor = System.Drawing.Color.Gold
        Me.l_Value5.Location = New System.Drawing.Point(102, 0)
        Me.l_Value5.Name = "l_Value5"
        Me.l_Value5.Size = New System.Drawing.Size(90, 16)
        Me.l_Value5.TabIndex = 1
        '
        'l_Label5
        '
        Me.l_Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.l_Label5.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Label5.ForeColor = System.Drawing.Color.Gold
        Me.l_Label5.Location = New System.Drawing.Point(0, 0)
        Me.l_Label5.Name = "l_Label5"
        Me.l_Label5.Size = New System.Drawing.Size(90, 16)
        Me.l_Label5.TabIndex = 0
        '
        'p_6
        '
        Me.p_6.BackColor = System.Drawing.Color.Black
        Me.p_6.Controls.Add(Me.l_Value6)
        Me.p_6.Controls.Add(Me.l_Label6)
        Me.p_6.Dock = System.Windows.Forms.DockStyle.Top
        Me.p_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_6.Location = New System.Drawing.Point(0, 80)
        Me.p_6.Name = "p_6"
        Me.p_6.Size = New System.Drawing.Size(192, 16)
        Me.p_6.TabIndex = 17
        '
        'l_Value6
        '
        Me.l_Value6.Dock = System.Windows.Forms.DockStyle.Right
        Me.l_Value6.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Value6.ForeColor = System.Drawing.Color.Gold
        Me.l_Value6.Location = New System.Drawing.Point(102, 0)
        Me.l_Value6.Name = "l_Value6"
        Me.l_Value6.Size = New System.Drawing.Size(90, 16)
        Me.l_Value6.TabIndex = 1
        '
        'l_Label6
        '
        Me.l_Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.l_Label6.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_Label6.ForeColor = System.Drawing.Color.Gold
        Me.l_Label6.Location = New System.Drawing.Point(0, 0)
        Me.l_Label6.Name = "l_Label6"
        Me.l_Label6.Size = New System.Drawing.Size(90, 16)
        Me.l_Label6.TabIndex = 0
        '
        'DisplayLayout_Small
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.p_6)
        Me.Controls.Add(Me.p_5)
        Me.Controls.Add(Me.p_4)
        Me.Controls.Add(Me.p_3)
        Me.Controls.Add(Me.p_2)
        Me.Controls.Add(Me.p_1)
        Me.MaximumSize = New System.Drawing.Size(192, 96)
        Me.MinimumSize = New System.Drawing.Size(192, 96)
        Me.Name = "DisplayLayout_Small"
        Me.Size = New System.Drawing.Size(192, 96)
        Me.p_1.ResumeLayout(False)
        Me.p_2.ResumeLayout(False)
        Me.p_3.ResumeLayout(False)
        Me.p_4.ResumeLayout(False)
        Me.p_5.ResumeLayout(False)
        Me.p_6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p_1 As System.Windows.Forms.Panel
    Friend WithEvents l_Value1 As System.Windows.Forms.Label
    Friend WithEvents l_Label1 As System.Windows.Forms.Label
    Friend WithEvents p_2 As System.Windows.Forms.Panel
    Friend WithEvents l_Value2 As System.Windows.Forms.Label
    Friend WithEvents l_Label2 As System.Windows.Forms.Label
    Friend WithEvents p_3 As System.Windows.Forms.Panel
    Friend WithEvents l_Value3 As System.Windows.Forms.Label
    Friend WithEvents l_Label3 As System.Windows.Forms.Label
    Friend WithEvents p_4 As System.Windows.Forms.Panel
    Friend WithEvents l_Value4 As System.Windows.Forms.Label
    Friend WithEvents l_Label4 As System.Windows.Forms.Label
    Friend WithEvents p_5 As System.Windows.Forms.Panel
    Friend WithEvents l_Value5 As System.Windows.Forms.Label
    Friend WithEvents l_Label5 As System.Windows.Forms.Label
    Friend WithEvents p_6 As System.Windows.Forms.Panel
    Friend WithEvents l_Value6 As System.Windows.Forms.Label
    Friend WithEvents l_Label6 As System.Windows.Forms.Label

End Class
