<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YesNo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YesNo))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Continuebtn = New System.Windows.Forms.Button
        Me.Abortbtn = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListBox3 = New System.Windows.Forms.ListBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Continuebtn
        '
        resources.ApplyResources(Me.Continuebtn, "Continuebtn")
        Me.Continuebtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Continuebtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Continuebtn.Name = "Continuebtn"
        Me.Continuebtn.UseVisualStyleBackColor = False
        '
        'Abortbtn
        '
        resources.ApplyResources(Me.Abortbtn, "Abortbtn")
        Me.Abortbtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Abortbtn.Name = "Abortbtn"
        Me.Abortbtn.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox3, "ListBox3")
        Me.ListBox3.Name = "ListBox3"
        '
        'YesNo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Continuebtn)
        Me.Controls.Add(Me.Abortbtn)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ListBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "YesNo"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Continuebtn As System.Windows.Forms.Button
    Friend WithEvents Abortbtn As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
End Class
