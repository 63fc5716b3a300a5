<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formObject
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
        Me.picObject = New System.Windows.Forms.PictureBox()
        Me.grpSpawn = New System.Windows.Forms.GroupBox()
        Me.radSpawnBottom = New System.Windows.Forms.RadioButton()
        Me.radSpawnTop = New System.Windows.Forms.RadioButton()
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlObject = New System.Windows.Forms.Panel()
        CType(Me.picObject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSpawn.SuspendLayout()
        Me.pnlObject.SuspendLayout()
        Me.SuspendLayout()
        '
        'picObject
        '
        Me.picObject.Location = New System.Drawing.Point(24, 16)
        Me.picObject.Margin = New System.Windows.Forms.Padding(2)
        Me.picObject.Name = "picObject"
        Me.picObject.Size = New System.Drawing.Size(32, 674)
        Me.picObject.TabIndex = 0
        Me.picObject.TabStop = False
        '
        'grpSpawn
        '
        Me.grpSpawn.Controls.Add(Me.radSpawnBottom)
        Me.grpSpawn.Controls.Add(Me.radSpawnTop)
        Me.grpSpawn.Location = New System.Drawing.Point(150, 21)
        Me.grpSpawn.Margin = New System.Windows.Forms.Padding(2)
        Me.grpSpawn.Name = "grpSpawn"
        Me.grpSpawn.Padding = New System.Windows.Forms.Padding(2)
        Me.grpSpawn.Size = New System.Drawing.Size(91, 86)
        Me.grpSpawn.TabIndex = 1
        Me.grpSpawn.TabStop = False
        Me.grpSpawn.Text = "Screen Spawn Location"
        '
        'radSpawnBottom
        '
        Me.radSpawnBottom.AutoSize = True
        Me.radSpawnBottom.Location = New System.Drawing.Point(4, 58)
        Me.radSpawnBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.radSpawnBottom.Name = "radSpawnBottom"
        Me.radSpawnBottom.Size = New System.Drawing.Size(58, 17)
        Me.radSpawnBottom.TabIndex = 1
        Me.radSpawnBottom.TabStop = True
        Me.radSpawnBottom.Text = "Bottom"
        Me.radSpawnBottom.UseVisualStyleBackColor = True
        '
        'radSpawnTop
        '
        Me.radSpawnTop.AutoSize = True
        Me.radSpawnTop.Location = New System.Drawing.Point(4, 36)
        Me.radSpawnTop.Margin = New System.Windows.Forms.Padding(2)
        Me.radSpawnTop.Name = "radSpawnTop"
        Me.radSpawnTop.Size = New System.Drawing.Size(44, 17)
        Me.radSpawnTop.TabIndex = 0
        Me.radSpawnTop.TabStop = True
        Me.radSpawnTop.Text = "Top"
        Me.radSpawnTop.UseVisualStyleBackColor = True
        '
        'pnlObject
        '
        Me.pnlObject.AutoScroll = True
        Me.pnlObject.Controls.Add(Me.picObject)
        Me.pnlObject.Location = New System.Drawing.Point(52, 21)
        Me.pnlObject.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlObject.Name = "pnlObject"
        Me.pnlObject.Size = New System.Drawing.Size(76, 955)
        Me.pnlObject.TabIndex = 2
        '
        'formObject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 772)
        Me.Controls.Add(Me.pnlObject)
        Me.Controls.Add(Me.grpSpawn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formObject"
        Me.Text = "Event Settings"
        Me.TopMost = True
        CType(Me.picObject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSpawn.ResumeLayout(False)
        Me.grpSpawn.PerformLayout()
        Me.pnlObject.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picObject As System.Windows.Forms.PictureBox
    Friend WithEvents grpSpawn As System.Windows.Forms.GroupBox
    Friend WithEvents radSpawnBottom As System.Windows.Forms.RadioButton
    Friend WithEvents radSpawnTop As System.Windows.Forms.RadioButton
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents pnlObject As System.Windows.Forms.Panel
End Class
