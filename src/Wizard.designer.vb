<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(wizard))
        Me.Picsclean = New System.Windows.Forms.PictureBox
        Me.Picsreg = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnselectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.cboFind = New System.Windows.Forms.ComboBox
        Me.Picbun = New System.Windows.Forms.PictureBox
        Me.Picsun = New System.Windows.Forms.PictureBox
        Me.Picbreg = New System.Windows.Forms.PictureBox
        Me.Picbclean = New System.Windows.Forms.PictureBox
        Me.RegPanel = New System.Windows.Forms.Panel
        Me.LV = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Label5 = New System.Windows.Forms.Label
        Me.BackupReg = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.BackUpFiles = New System.Windows.Forms.CheckBox
        Me.Fileslv = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.Button1 = New System.Windows.Forms.Button
        Me.tick1 = New System.Windows.Forms.PictureBox
        Me.tick2 = New System.Windows.Forms.PictureBox
        Me.tick3 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.PB = New System.Windows.Forms.ProgressBar
        Me.PBar2 = New System.Windows.Forms.ProgressBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblFinished = New System.Windows.Forms.Label
        Me.Flag = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Dirtxt = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Filetxt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Browser = New System.Windows.Forms.FolderBrowserDialog
        Me.installLocation = New System.Windows.Forms.TextBox
        Me.Process1 = New System.Diagnostics.Process
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.Button2 = New System.Windows.Forms.Button
        Me.Quick = New System.Windows.Forms.CheckBox
        Me.cmdStopFile = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.AutoChecked = New System.Windows.Forms.CheckBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        CType(Me.Picsclean, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picsreg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Picbun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picsun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picbreg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picbclean, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RegPanel.SuspendLayout()
        CType(Me.tick1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tick2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tick3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Flag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picsclean
        '
        resources.ApplyResources(Me.Picsclean, "Picsclean")
        Me.Picsclean.Name = "Picsclean"
        Me.Picsclean.TabStop = False
        '
        'Picsreg
        '
        resources.ApplyResources(Me.Picsreg, "Picsreg")
        Me.Picsreg.Name = "Picsreg"
        Me.Picsreg.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.MinimumSize = New System.Drawing.Size(0, 32)
        Me.Label6.Name = "Label6"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectAll, Me.mnuUnselectAll})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'mnuSelectAll
        '
        resources.ApplyResources(Me.mnuSelectAll, "mnuSelectAll")
        Me.mnuSelectAll.Name = "mnuSelectAll"
        '
        'mnuUnselectAll
        '
        resources.ApplyResources(Me.mnuUnselectAll, "mnuUnselectAll")
        Me.mnuUnselectAll.Name = "mnuUnselectAll"
        '
        'cboFind
        '
        resources.ApplyResources(Me.cboFind, "cboFind")
        Me.cboFind.Name = "cboFind"
        '
        'Picbun
        '
        resources.ApplyResources(Me.Picbun, "Picbun")
        Me.Picbun.Name = "Picbun"
        Me.Picbun.TabStop = False
        '
        'Picsun
        '
        resources.ApplyResources(Me.Picsun, "Picsun")
        Me.Picsun.Name = "Picsun"
        Me.Picsun.TabStop = False
        '
        'Picbreg
        '
        resources.ApplyResources(Me.Picbreg, "Picbreg")
        Me.Picbreg.Name = "Picbreg"
        Me.Picbreg.TabStop = False
        '
        'Picbclean
        '
        resources.ApplyResources(Me.Picbclean, "Picbclean")
        Me.Picbclean.Name = "Picbclean"
        Me.Picbclean.TabStop = False
        '
        'RegPanel
        '
        resources.ApplyResources(Me.RegPanel, "RegPanel")
        Me.RegPanel.BackColor = System.Drawing.Color.White
        Me.RegPanel.Controls.Add(Me.LV)
        Me.RegPanel.Controls.Add(Me.Label5)
        Me.RegPanel.Controls.Add(Me.BackupReg)
        Me.RegPanel.Controls.Add(Me.Label9)
        Me.RegPanel.Controls.Add(Me.BackUpFiles)
        Me.RegPanel.Controls.Add(Me.Fileslv)
        Me.RegPanel.Name = "RegPanel"
        '
        'LV
        '
        resources.ApplyResources(Me.LV, "LV")
        Me.LV.CheckBoxes = True
        Me.LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.LV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LV.FullRowSelect = True
        Me.LV.GridLines = True
        Me.LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV.Name = "LV"
        Me.LV.UseCompatibleStateImageBehavior = False
        Me.LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'BackupReg
        '
        resources.ApplyResources(Me.BackupReg, "BackupReg")
        Me.BackupReg.ForeColor = System.Drawing.Color.Black
        Me.BackupReg.Name = "BackupReg"
        Me.BackupReg.UseVisualStyleBackColor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Name = "Label9"
        '
        'BackUpFiles
        '
        resources.ApplyResources(Me.BackUpFiles, "BackUpFiles")
        Me.BackUpFiles.Name = "BackUpFiles"
        Me.BackUpFiles.UseVisualStyleBackColor = True
        '
        'Fileslv
        '
        resources.ApplyResources(Me.Fileslv, "Fileslv")
        Me.Fileslv.CheckBoxes = True
        Me.Fileslv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.Fileslv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Fileslv.GridLines = True
        Me.Fileslv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Fileslv.Name = "Fileslv"
        Me.Fileslv.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.Fileslv.UseCompatibleStateImageBehavior = False
        Me.Fileslv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'tick1
        '
        Me.tick1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tick1, "tick1")
        Me.tick1.Name = "tick1"
        Me.tick1.TabStop = False
        '
        'tick2
        '
        Me.tick2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tick2, "tick2")
        Me.tick2.Name = "tick2"
        Me.tick2.TabStop = False
        '
        'tick3
        '
        Me.tick3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tick3, "tick3")
        Me.tick3.Name = "tick3"
        Me.tick3.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'PB
        '
        resources.ApplyResources(Me.PB, "PB")
        Me.PB.MarqueeAnimationSpeed = 50
        Me.PB.Name = "PB"
        Me.PB.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'PBar2
        '
        resources.ApplyResources(Me.PBar2, "PBar2")
        Me.PBar2.MarqueeAnimationSpeed = 50
        Me.PBar2.Name = "PBar2"
        Me.PBar2.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblFinished
        '
        resources.ApplyResources(Me.lblFinished, "lblFinished")
        Me.lblFinished.BackColor = System.Drawing.Color.White
        Me.lblFinished.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFinished.Name = "lblFinished"
        '
        'Flag
        '
        Me.Flag.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Flag, "Flag")
        Me.Flag.Name = "Flag"
        Me.Flag.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'Dirtxt
        '
        Me.Dirtxt.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Dirtxt, "Dirtxt")
        Me.Dirtxt.Name = "Dirtxt"
        Me.Dirtxt.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.Dirtxt, resources.GetString("Dirtxt.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Filetxt
        '
        resources.ApplyResources(Me.Filetxt, "Filetxt")
        Me.Filetxt.Name = "Filetxt"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Browser
        '
        Me.Browser.ShowNewFolderButton = False
        '
        'installLocation
        '
        resources.ApplyResources(Me.installLocation, "installLocation")
        Me.installLocation.Name = "installLocation"
        '
        'Process1
        '
        Me.Process1.StartInfo.CreateNoWindow = True
        Me.Process1.StartInfo.Domain = ""
        Me.Process1.StartInfo.FileName = "C:\Program Files\Microsoft Windows OneCare Live\OCSetup.exe"
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = ""
        Me.Process1.StartInfo.UseShellExecute = False
        Me.Process1.SynchronizingObject = Me
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdNext)
        Me.Panel1.Name = "Panel1"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'pb1
        '
        resources.ApplyResources(Me.pb1, "pb1")
        Me.pb1.Maximum = 10
        Me.pb1.Name = "pb1"
        Me.pb1.Step = 1
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Quick
        '
        resources.ApplyResources(Me.Quick, "Quick")
        Me.Quick.Name = "Quick"
        Me.Quick.UseVisualStyleBackColor = True
        '
        'cmdStopFile
        '
        resources.ApplyResources(Me.cmdStopFile, "cmdStopFile")
        Me.cmdStopFile.Name = "cmdStopFile"
        Me.cmdStopFile.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ShortcutsEnabled = False
        Me.TextBox1.TabStop = False
        '
        'AutoChecked
        '
        resources.ApplyResources(Me.AutoChecked, "AutoChecked")
        Me.AutoChecked.Name = "AutoChecked"
        Me.AutoChecked.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'PictureBox6
        '
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox3, "ListBox3")
        Me.ListBox3.Name = "ListBox3"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Name = "Label13"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Name = "Panel2"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'wizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.RegPanel)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.installLocation)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.cboFind)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Picbun)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Filetxt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Dirtxt)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Picbreg)
        Me.Controls.Add(Me.cmdStopFile)
        Me.Controls.Add(Me.tick1)
        Me.Controls.Add(Me.tick2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tick3)
        Me.Controls.Add(Me.AutoChecked)
        Me.Controls.Add(Me.Picsclean)
        Me.Controls.Add(Me.Picsreg)
        Me.Controls.Add(Me.Picbclean)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Flag)
        Me.Controls.Add(Me.PBar2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblFinished)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Picsun)
        Me.Controls.Add(Me.Quick)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.Label11)
        Me.Name = "wizard"
        CType(Me.Picsclean, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picsreg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Picbun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picsun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picbreg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picbclean, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RegPanel.ResumeLayout(False)
        Me.RegPanel.PerformLayout()
        CType(Me.tick1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tick2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tick3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Flag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Picsclean As System.Windows.Forms.PictureBox
    Friend WithEvents Picsreg As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboFind As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Picbun As System.Windows.Forms.PictureBox
    Friend WithEvents Picsun As System.Windows.Forms.PictureBox
    Friend WithEvents Picbreg As System.Windows.Forms.PictureBox
    Friend WithEvents Picbclean As System.Windows.Forms.PictureBox
    Friend WithEvents RegPanel As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFinished As System.Windows.Forms.Label
    Friend WithEvents Flag As System.Windows.Forms.PictureBox
    Friend WithEvents PBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Fileslv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tick2 As System.Windows.Forms.PictureBox
    Friend WithEvents tick3 As System.Windows.Forms.PictureBox
    Friend WithEvents tick1 As System.Windows.Forms.PictureBox
    Friend WithEvents Dirtxt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Filetxt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Browser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents installLocation As System.Windows.Forms.TextBox
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents BackUpFiles As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Quick As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStopFile As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents AutoChecked As System.Windows.Forms.CheckBox
    Friend WithEvents BackupReg As System.Windows.Forms.CheckBox
    Friend WithEvents LV As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
