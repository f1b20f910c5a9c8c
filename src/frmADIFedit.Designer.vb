<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmADIFedit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmADIFedit))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pgQSOs = New System.Windows.Forms.TabPage()
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.dgvQSOs = New System.Windows.Forms.DataGridView()
        Me.pgHeader = New System.Windows.Forms.TabPage()
        Me.txtHeader = New System.Windows.Forms.TextBox()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnMaximize = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnNormal = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnMinimize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnAbout = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnSaveAll = New System.Windows.Forms.ToolStripButton()
        Me.btnSaveSelected = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDeleteSelected = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.tabMain.SuspendLayout()
        Me.pgQSOs.SuspendLayout()
        Me.pnlProgress.SuspendLayout()
        CType(Me.dgvQSOs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgHeader.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pgQSOs)
        Me.tabMain.Controls.Add(Me.pgHeader)
        Me.tabMain.Location = New System.Drawing.Point(16, 116)
        Me.tabMain.Margin = New System.Windows.Forms.Padding(4)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(544, 150)
        Me.tabMain.TabIndex = 0
        '
        'pgQSOs
        '
        Me.pgQSOs.Controls.Add(Me.pnlProgress)
        Me.pgQSOs.Controls.Add(Me.dgvQSOs)
        Me.pgQSOs.Location = New System.Drawing.Point(4, 27)
        Me.pgQSOs.Margin = New System.Windows.Forms.Padding(4)
        Me.pgQSOs.Name = "pgQSOs"
        Me.pgQSOs.Padding = New System.Windows.Forms.Padding(4)
        Me.pgQSOs.Size = New System.Drawing.Size(536, 119)
        Me.pgQSOs.TabIndex = 1
        Me.pgQSOs.Text = "QSOs"
        Me.pgQSOs.UseVisualStyleBackColor = True
        '
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlProgress.Controls.Add(Me.pbProgress)
        Me.pnlProgress.Controls.Add(Me.lblProgress)
        Me.pnlProgress.Location = New System.Drawing.Point(116, 30)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(303, 58)
        Me.pnlProgress.TabIndex = 3
        Me.pnlProgress.Visible = False
        '
        'pbProgress
        '
        Me.pbProgress.BackColor = System.Drawing.SystemColors.Control
        Me.pbProgress.Location = New System.Drawing.Point(12, 36)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(279, 13)
        Me.pbProgress.TabIndex = 1
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(9, 12)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(147, 16)
        Me.lblProgress.TabIndex = 0
        Me.lblProgress.Text = "### QSO #,### of #,###"
        '
        'dgvQSOs
        '
        Me.dgvQSOs.AllowUserToAddRows = False
        Me.dgvQSOs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvQSOs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvQSOs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvQSOs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvQSOs.EnableHeadersVisualStyles = False
        Me.dgvQSOs.Location = New System.Drawing.Point(4, 4)
        Me.dgvQSOs.Name = "dgvQSOs"
        Me.dgvQSOs.Size = New System.Drawing.Size(528, 111)
        Me.dgvQSOs.TabIndex = 2
        '
        'pgHeader
        '
        Me.pgHeader.BackColor = System.Drawing.Color.Gainsboro
        Me.pgHeader.Controls.Add(Me.txtHeader)
        Me.pgHeader.Location = New System.Drawing.Point(4, 27)
        Me.pgHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.pgHeader.Name = "pgHeader"
        Me.pgHeader.Padding = New System.Windows.Forms.Padding(4)
        Me.pgHeader.Size = New System.Drawing.Size(536, 119)
        Me.pgHeader.TabIndex = 0
        Me.pgHeader.Text = "Header"
        '
        'txtHeader
        '
        Me.txtHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHeader.Location = New System.Drawing.Point(4, 4)
        Me.txtHeader.Multiline = True
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.Size = New System.Drawing.Size(528, 111)
        Me.txtHeader.TabIndex = 0
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.SystemColors.MenuBar
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnOpen, Me.tsbtnExit, Me.tsbtnMaximize, Me.tsbtnNormal, Me.tsbtnMinimize, Me.ToolStripSeparator2, Me.tsbtnAbout, Me.tsbtnHelp, Me.ToolStripSeparator3, Me.tsbtnSaveAll, Me.btnSaveSelected, Me.tsbtnDeleteSelected})
        Me.tsMain.Location = New System.Drawing.Point(0, 39)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsMain.Size = New System.Drawing.Size(577, 25)
        Me.tsMain.TabIndex = 3
        '
        'tsbtnOpen
        '
        Me.tsbtnOpen.Image = My.Resources.Resources.open
        Me.tsbtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpen.Name = "tsbtnOpen"
        Me.tsbtnOpen.Size = New System.Drawing.Size(56, 22)
        Me.tsbtnOpen.Text = "Open"
        Me.tsbtnOpen.ToolTipText = "Open ADIF File"
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnExit.Image = My.Resources.Resources.exit_red
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnExit.Text = "ToolStripButton1"
        '
        'tsbtnMaximize
        '
        Me.tsbtnMaximize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnMaximize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnMaximize.Image = My.Resources.Resources.maximize_gray
        Me.tsbtnMaximize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnMaximize.Name = "tsbtnMaximize"
        Me.tsbtnMaximize.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnMaximize.Text = "Maximize"
        Me.tsbtnMaximize.ToolTipText = "Maximize Windos"
        '
        'tsbtnNormal
        '
        Me.tsbtnNormal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnNormal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNormal.Image = My.Resources.Resources.normal
        Me.tsbtnNormal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNormal.Name = "tsbtnNormal"
        Me.tsbtnNormal.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNormal.Text = "Normal"
        Me.tsbtnNormal.ToolTipText = "Restore Window"
        '
        'tsbtnMinimize
        '
        Me.tsbtnMinimize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnMinimize.AutoSize = False
        Me.tsbtnMinimize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnMinimize.Image = My.Resources.Resources.minimize_gray
        Me.tsbtnMinimize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnMinimize.Name = "tsbtnMinimize"
        Me.tsbtnMinimize.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnMinimize.Text = "Minimize"
        Me.tsbtnMinimize.ToolTipText = "Minimize Window"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnAbout
        '
        Me.tsbtnAbout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnAbout.Image = My.Resources.Resources.info_blue
        Me.tsbtnAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAbout.Name = "tsbtnAbout"
        Me.tsbtnAbout.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnAbout.Text = "About"
        Me.tsbtnAbout.ToolTipText = "About ADIFedit"
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnHelp.Image = My.Resources.Resources.help_olive
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnHelp.Text = "Help"
        Me.tsbtnHelp.ToolTipText = "Display User Guide"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnSaveAll
        '
        Me.tsbtnSaveAll.Image = My.Resources.Resources.save
        Me.tsbtnSaveAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveAll.Name = "tsbtnSaveAll"
        Me.tsbtnSaveAll.Size = New System.Drawing.Size(68, 22)
        Me.tsbtnSaveAll.Text = "Save All"
        Me.tsbtnSaveAll.ToolTipText = "Save all QSOs to ADIF file"
        '
        'btnSaveSelected
        '
        Me.btnSaveSelected.Image = My.Resources.Resources.save
        Me.btnSaveSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveSelected.Name = "btnSaveSelected"
        Me.btnSaveSelected.Size = New System.Drawing.Size(98, 22)
        Me.btnSaveSelected.Text = "Save Selected"
        Me.btnSaveSelected.ToolTipText = "Save selected QSOs to ADIF file."
        '
        'tsbtnDeleteSelected
        '
        Me.tsbtnDeleteSelected.Image = CType(resources.GetObject("tsbtnDeleteSelected.Image"), System.Drawing.Image)
        Me.tsbtnDeleteSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDeleteSelected.Name = "tsbtnDeleteSelected"
        Me.tsbtnDeleteSelected.Size = New System.Drawing.Size(107, 22)
        Me.tsbtnDeleteSelected.Text = "Delete Selected"
        Me.tsbtnDeleteSelected.ToolTipText = "Delete Selected QSOs"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 6)
        '
        'dlgOpen
        '
        Me.dlgOpen.FileName = "OpenFileDialog1"
        Me.dlgOpen.Filter = "ADIF Files|*.adi;*.adif|ASll Files|*.*"
        '
        'dlgSave
        '
        Me.dlgSave.DefaultExt = "adi"
        Me.dlgSave.Filter = "ADIF Files|*.adi;*.adif|ASll Files|*.*"
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.tsMain)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(577, 64)
        Me.pnlTitle.TabIndex = 2
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(10, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(284, 22)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "ADIF Editor by N0CALL (v#.#.#)"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(16, 83)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(544, 26)
        Me.txtFile.TabIndex = 3
        Me.txtFile.WordWrap = False
        '
        'frmADIFedit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(577, 279)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.tabMain)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmADIFedit"
        Me.tabMain.ResumeLayout(False)
        Me.pgQSOs.ResumeLayout(False)
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlProgress.PerformLayout()
        CType(Me.dgvQSOs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgHeader.ResumeLayout(False)
        Me.pgHeader.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tabMain As TabControl
    Friend WithEvents pgHeader As TabPage
    Friend WithEvents pgQSOs As TabPage
    Friend WithEvents tsMain As ToolStrip
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents dlgOpen As OpenFileDialog
    Friend WithEvents dlgSave As SaveFileDialog
    Friend WithEvents txtHeader As TextBox
    Friend WithEvents pnlTitle As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents tsbtnExit As ToolStripButton
    Friend WithEvents tsbtnMaximize As ToolStripButton
    Friend WithEvents tsbtnNormal As ToolStripButton
    Friend WithEvents tsbtnMinimize As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsbtnAbout As ToolStripButton
    Friend WithEvents tsbtnHelp As ToolStripButton
    Friend WithEvents tsbtnOpen As ToolStripButton
    Friend WithEvents tsbtnSaveAll As ToolStripButton
    Friend WithEvents dgvQSOs As DataGridView
    Friend WithEvents btnSaveSelected As ToolStripButton
    Friend WithEvents pnlProgress As Panel
    Friend WithEvents pbProgress As ProgressBar
    Friend WithEvents lblProgress As Label
    Friend WithEvents txtFile As TextBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsbtnDeleteSelected As ToolStripButton
End Class
