<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.labelInstructions = New System.Windows.Forms.Label
        Me.textBoxDescription = New System.Windows.Forms.TextBox
        Me.labelDescription = New System.Windows.Forms.Label
        Me.comboBoxRestoreType = New System.Windows.Forms.ComboBox
        Me.labelRestoreType = New System.Windows.Forms.Label
        Me.labelStatus = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.buttonCreateRestore = New System.Windows.Forms.Button
        Me.pictureBoxRestorePoint = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.pictureBoxRestorePoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labelInstructions
        '
        Me.labelInstructions.BackColor = System.Drawing.Color.Transparent
        Me.labelInstructions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelInstructions.Location = New System.Drawing.Point(78, 16)
        Me.labelInstructions.Name = "labelInstructions"
        Me.labelInstructions.Size = New System.Drawing.Size(369, 45)
        Me.labelInstructions.TabIndex = 2
        Me.labelInstructions.Text = "Create a restore point by chossing the restore point type or  restore your system" & _
            " to a previous state"
        '
        'textBoxDescription
        '
        Me.textBoxDescription.Location = New System.Drawing.Point(12, 175)
        Me.textBoxDescription.Name = "textBoxDescription"
        Me.textBoxDescription.Size = New System.Drawing.Size(336, 22)
        Me.textBoxDescription.TabIndex = 1
        Me.textBoxDescription.Text = "System Checkpoint"
        '
        'labelDescription
        '
        Me.labelDescription.AutoSize = True
        Me.labelDescription.BackColor = System.Drawing.Color.Transparent
        Me.labelDescription.Location = New System.Drawing.Point(12, 161)
        Me.labelDescription.Name = "labelDescription"
        Me.labelDescription.Size = New System.Drawing.Size(67, 14)
        Me.labelDescription.TabIndex = 4
        Me.labelDescription.Text = "Description"
        '
        'comboBoxRestoreType
        '
        Me.comboBoxRestoreType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBoxRestoreType.FormattingEnabled = True
        Me.comboBoxRestoreType.Location = New System.Drawing.Point(163, -5)
        Me.comboBoxRestoreType.Name = "comboBoxRestoreType"
        Me.comboBoxRestoreType.Size = New System.Drawing.Size(66, 22)
        Me.comboBoxRestoreType.TabIndex = 2
        Me.comboBoxRestoreType.Visible = False
        '
        'labelRestoreType
        '
        Me.labelRestoreType.AutoSize = True
        Me.labelRestoreType.BackColor = System.Drawing.Color.Transparent
        Me.labelRestoreType.Location = New System.Drawing.Point(78, 2)
        Me.labelRestoreType.Name = "labelRestoreType"
        Me.labelRestoreType.Size = New System.Drawing.Size(81, 14)
        Me.labelRestoreType.TabIndex = 6
        Me.labelRestoreType.Text = "Restore Type"
        Me.labelRestoreType.Visible = False
        '
        'labelStatus
        '
        Me.labelStatus.BackColor = System.Drawing.Color.Transparent
        Me.labelStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelStatus.Location = New System.Drawing.Point(124, 61)
        Me.labelStatus.Name = "labelStatus"
        Me.labelStatus.Size = New System.Drawing.Size(132, 14)
        Me.labelStatus.TabIndex = 7
        Me.labelStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(177, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(173, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Restore system point"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'buttonCreateRestore
        '
        Me.buttonCreateRestore.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonCreateRestore.Location = New System.Drawing.Point(2, 80)
        Me.buttonCreateRestore.Name = "buttonCreateRestore"
        Me.buttonCreateRestore.Size = New System.Drawing.Size(169, 23)
        Me.buttonCreateRestore.TabIndex = 9
        Me.buttonCreateRestore.Text = "Make restore point"
        Me.buttonCreateRestore.UseVisualStyleBackColor = True
        '
        'pictureBoxRestorePoint
        '
        Me.pictureBoxRestorePoint.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxRestorePoint.Image = CType(resources.GetObject("pictureBoxRestorePoint.Image"), System.Drawing.Image)
        Me.pictureBoxRestorePoint.Location = New System.Drawing.Point(14, 16)
        Me.pictureBoxRestorePoint.Name = "pictureBoxRestorePoint"
        Me.pictureBoxRestorePoint.Size = New System.Drawing.Size(48, 45)
        Me.pictureBoxRestorePoint.TabIndex = 1
        Me.pictureBoxRestorePoint.TabStop = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(356, 80)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 23)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(235, -5)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(68, 18)
        Me.ListBox1.TabIndex = 11
        Me.ListBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(232, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 14)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Label1"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(449, 107)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.buttonCreateRestore)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.labelStatus)
        Me.Controls.Add(Me.labelRestoreType)
        Me.Controls.Add(Me.comboBoxRestoreType)
        Me.Controls.Add(Me.labelDescription)
        Me.Controls.Add(Me.textBoxDescription)
        Me.Controls.Add(Me.labelInstructions)
        Me.Controls.Add(Me.pictureBoxRestorePoint)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Restore Point"
        CType(Me.pictureBoxRestorePoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pictureBoxRestorePoint As System.Windows.Forms.PictureBox
    Friend WithEvents labelInstructions As System.Windows.Forms.Label
    Friend WithEvents textBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents labelDescription As System.Windows.Forms.Label
    Friend WithEvents comboBoxRestoreType As System.Windows.Forms.ComboBox
    Friend WithEvents labelRestoreType As System.Windows.Forms.Label
    Friend WithEvents labelStatus As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents buttonCreateRestore As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
