<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ClosingTimeVS = New System.Windows.Forms.TrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ClosingLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.HeightVS = New System.Windows.Forms.TrackBar()
        Me.HeightLabel = New System.Windows.Forms.Label()
        Me.Apply = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RestoreDefaults = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.qu1 = New System.Windows.Forms.Button()
        Me.qu2 = New System.Windows.Forms.Button()
        Me.setbest = New System.Windows.Forms.Button()
        CType(Me.ClosingTimeVS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeightVS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Closing Time:"
        '
        'ClosingTimeVS
        '
        Me.ClosingTimeVS.Location = New System.Drawing.Point(153, 77)
        Me.ClosingTimeVS.Maximum = 2000
        Me.ClosingTimeVS.Minimum = 10
        Me.ClosingTimeVS.Name = "ClosingTimeVS"
        Me.ClosingTimeVS.Size = New System.Drawing.Size(365, 45)
        Me.ClosingTimeVS.TabIndex = 1
        Me.ClosingTimeVS.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ClosingTimeVS.Value = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Light", 20.75!)
        Me.Label2.Location = New System.Drawing.Point(62, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(460, 38)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "8 Apps Closing Behaviour Customizer"
        '
        'ClosingLabel
        '
        Me.ClosingLabel.AutoSize = True
        Me.ClosingLabel.Location = New System.Drawing.Point(526, 77)
        Me.ClosingLabel.Name = "ClosingLabel"
        Me.ClosingLabel.Size = New System.Drawing.Size(46, 17)
        Me.ClosingLabel.TabIndex = 2
        Me.ClosingLabel.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Height To Drag:"
        '
        'HeightVS
        '
        Me.HeightVS.Location = New System.Drawing.Point(153, 120)
        Me.HeightVS.Maximum = 99
        Me.HeightVS.Minimum = 5
        Me.HeightVS.Name = "HeightVS"
        Me.HeightVS.Size = New System.Drawing.Size(365, 45)
        Me.HeightVS.TabIndex = 1
        Me.HeightVS.TickStyle = System.Windows.Forms.TickStyle.None
        Me.HeightVS.Value = 5
        '
        'HeightLabel
        '
        Me.HeightLabel.AutoSize = True
        Me.HeightLabel.Location = New System.Drawing.Point(526, 120)
        Me.HeightLabel.Name = "HeightLabel"
        Me.HeightLabel.Size = New System.Drawing.Size(46, 17)
        Me.HeightLabel.TabIndex = 2
        Me.HeightLabel.Text = "Label3"
        '
        'Apply
        '
        Me.Apply.Location = New System.Drawing.Point(474, 172)
        Me.Apply.Name = "Apply"
        Me.Apply.Size = New System.Drawing.Size(97, 33)
        Me.Apply.TabIndex = 3
        Me.Apply.Text = "Apply"
        Me.Apply.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 218)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(560, 106)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'RestoreDefaults
        '
        Me.RestoreDefaults.Location = New System.Drawing.Point(30, 172)
        Me.RestoreDefaults.Name = "RestoreDefaults"
        Me.RestoreDefaults.Size = New System.Drawing.Size(115, 33)
        Me.RestoreDefaults.TabIndex = 3
        Me.RestoreDefaults.Text = "Restore Defaults"
        Me.RestoreDefaults.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.Blue
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(204, 332)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(191, 21)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Developed By Alex Sample"
        '
        'qu1
        '
        Me.qu1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.qu1.Location = New System.Drawing.Point(115, 76)
        Me.qu1.Name = "qu1"
        Me.qu1.Size = New System.Drawing.Size(28, 23)
        Me.qu1.TabIndex = 5
        Me.qu1.Text = "?"
        Me.qu1.UseVisualStyleBackColor = True
        '
        'qu2
        '
        Me.qu2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.qu2.Location = New System.Drawing.Point(115, 117)
        Me.qu2.Name = "qu2"
        Me.qu2.Size = New System.Drawing.Size(28, 23)
        Me.qu2.TabIndex = 5
        Me.qu2.Text = "?"
        Me.qu2.UseVisualStyleBackColor = True
        '
        'setbest
        '
        Me.setbest.Location = New System.Drawing.Point(250, 172)
        Me.setbest.Name = "setbest"
        Me.setbest.Size = New System.Drawing.Size(125, 33)
        Me.setbest.TabIndex = 3
        Me.setbest.Text = "Set Best Settings"
        Me.setbest.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.qu2)
        Me.Controls.Add(Me.qu1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.setbest)
        Me.Controls.Add(Me.RestoreDefaults)
        Me.Controls.Add(Me.Apply)
        Me.Controls.Add(Me.HeightLabel)
        Me.Controls.Add(Me.HeightVS)
        Me.Controls.Add(Me.ClosingLabel)
        Me.Controls.Add(Me.ClosingTimeVS)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "8 Apps Closing Behaviour Customizer"
        CType(Me.ClosingTimeVS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeightVS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ClosingTimeVS As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ClosingLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HeightVS As System.Windows.Forms.TrackBar
    Friend WithEvents HeightLabel As System.Windows.Forms.Label
    Friend WithEvents Apply As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RestoreDefaults As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents qu1 As System.Windows.Forms.Button
    Friend WithEvents qu2 As System.Windows.Forms.Button
    Friend WithEvents setbest As System.Windows.Forms.Button

End Class
