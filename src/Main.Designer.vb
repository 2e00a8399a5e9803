<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.cboFile = New System.Windows.Forms.ComboBox
        Me.dgList = New System.Windows.Forms.DataGridView
        Me.dgiID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiFileName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiFilePath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiLevel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiColor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiLineStyle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiWeight = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgiInUse = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgiLibrary = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgiDisplay = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgiLock = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgiFreeze = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dgiPlot = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.cmsGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiID = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiFilePath = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiColor = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiLineStyle = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiWeight = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiDescription = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiInUse = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiLibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiDisplay = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiLock = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiFreeze = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiPlot = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiHideNoUseLevel = New System.Windows.Forms.ToolStripMenuItem
        Me.lblFile = New System.Windows.Forms.Label
        Me.ssMain = New System.Windows.Forms.StatusStrip
        Me.ssiMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.ssiProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.OFDDGN = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsiOpen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsiClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsiTopMost = New System.Windows.Forms.ToolStripButton
        Me.tsiHelp = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsiDispVisible = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsiDispSelect = New System.Windows.Forms.ToolStripButton
        CType(Me.dgList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGrid.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboFile
        '
        Me.cboFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFile.FormattingEnabled = True
        Me.cboFile.Location = New System.Drawing.Point(61, 30)
        Me.cboFile.Name = "cboFile"
        Me.cboFile.Size = New System.Drawing.Size(599, 20)
        Me.cboFile.TabIndex = 0
        '
        'dgList
        '
        Me.dgList.AllowDrop = True
        Me.dgList.AllowUserToAddRows = False
        Me.dgList.AllowUserToDeleteRows = False
        Me.dgList.AllowUserToOrderColumns = True
        Me.dgList.AllowUserToResizeRows = False
        Me.dgList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgList.ColumnHeadersHeight = 20
        Me.dgList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgiID, Me.dgiNo, Me.dgiFileName, Me.dgiFilePath, Me.dgiLevel, Me.dgiColor, Me.dgiLineStyle, Me.dgiWeight, Me.dgiDescription, Me.dgiInUse, Me.dgiLibrary, Me.dgiDisplay, Me.dgiLock, Me.dgiFreeze, Me.dgiPlot})
        Me.dgList.Location = New System.Drawing.Point(2, 55)
        Me.dgList.Name = "dgList"
        Me.dgList.RowHeadersWidth = 20
        Me.dgList.RowTemplate.Height = 21
        Me.dgList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgList.Size = New System.Drawing.Size(658, 352)
        Me.dgList.TabIndex = 1
        '
        'dgiID
        '
        Me.dgiID.HeaderText = "ID"
        Me.dgiID.Name = "dgiID"
        Me.dgiID.ReadOnly = True
        Me.dgiID.Visible = False
        Me.dgiID.Width = 30
        '
        'dgiNo
        '
        Me.dgiNo.HeaderText = "No."
        Me.dgiNo.Name = "dgiNo"
        Me.dgiNo.ReadOnly = True
        Me.dgiNo.Width = 25
        '
        'dgiFileName
        '
        Me.dgiFileName.HeaderText = "ファイル名"
        Me.dgiFileName.Name = "dgiFileName"
        Me.dgiFileName.ReadOnly = True
        Me.dgiFileName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgiFileName.Width = 150
        '
        'dgiFilePath
        '
        Me.dgiFilePath.HeaderText = "ファイルパス"
        Me.dgiFilePath.Name = "dgiFilePath"
        Me.dgiFilePath.ReadOnly = True
        Me.dgiFilePath.Width = 110
        '
        'dgiLevel
        '
        Me.dgiLevel.HeaderText = "レイヤ"
        Me.dgiLevel.Name = "dgiLevel"
        Me.dgiLevel.ReadOnly = True
        Me.dgiLevel.Width = 135
        '
        'dgiColor
        '
        Me.dgiColor.HeaderText = "色"
        Me.dgiColor.Name = "dgiColor"
        Me.dgiColor.ReadOnly = True
        Me.dgiColor.Width = 30
        '
        'dgiLineStyle
        '
        Me.dgiLineStyle.HeaderText = "線種"
        Me.dgiLineStyle.Name = "dgiLineStyle"
        Me.dgiLineStyle.ReadOnly = True
        Me.dgiLineStyle.Width = 90
        '
        'dgiWeight
        '
        Me.dgiWeight.HeaderText = "線幅"
        Me.dgiWeight.Name = "dgiWeight"
        Me.dgiWeight.ReadOnly = True
        Me.dgiWeight.Width = 35
        '
        'dgiDescription
        '
        Me.dgiDescription.HeaderText = "注記"
        Me.dgiDescription.Name = "dgiDescription"
        Me.dgiDescription.ReadOnly = True
        Me.dgiDescription.Visible = False
        '
        'dgiInUse
        '
        Me.dgiInUse.HeaderText = "使用"
        Me.dgiInUse.Name = "dgiInUse"
        Me.dgiInUse.ReadOnly = True
        Me.dgiInUse.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgiInUse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgiInUse.Width = 35
        '
        'dgiLibrary
        '
        Me.dgiLibrary.HeaderText = "ﾗｲﾌﾞﾗﾘ"
        Me.dgiLibrary.Name = "dgiLibrary"
        Me.dgiLibrary.ReadOnly = True
        Me.dgiLibrary.Visible = False
        Me.dgiLibrary.Width = 40
        '
        'dgiDisplay
        '
        Me.dgiDisplay.HeaderText = "表示"
        Me.dgiDisplay.Name = "dgiDisplay"
        Me.dgiDisplay.ReadOnly = True
        Me.dgiDisplay.Visible = False
        Me.dgiDisplay.Width = 35
        '
        'dgiLock
        '
        Me.dgiLock.HeaderText = "ﾛｯｸ"
        Me.dgiLock.Name = "dgiLock"
        Me.dgiLock.ReadOnly = True
        Me.dgiLock.Visible = False
        Me.dgiLock.Width = 35
        '
        'dgiFreeze
        '
        Me.dgiFreeze.HeaderText = "ﾌﾘｰｽﾞ"
        Me.dgiFreeze.Name = "dgiFreeze"
        Me.dgiFreeze.ReadOnly = True
        Me.dgiFreeze.Visible = False
        Me.dgiFreeze.Width = 35
        '
        'dgiPlot
        '
        Me.dgiPlot.HeaderText = "ﾌﾟﾛｯﾄ"
        Me.dgiPlot.Name = "dgiPlot"
        Me.dgiPlot.ReadOnly = True
        Me.dgiPlot.Visible = False
        Me.dgiPlot.Width = 35
        '
        'cmsGrid
        '
        Me.cmsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiID, Me.cmiFilePath, Me.cmiColor, Me.cmiLineStyle, Me.cmiWeight, Me.cmiDescription, Me.cmiInUse, Me.cmiLibrary, Me.cmiDisplay, Me.cmiLock, Me.cmiFreeze, Me.cmiPlot, Me.ToolStripMenuItem1, Me.cmiHideNoUseLevel})
        Me.cmsGrid.Name = "ContextMenuStrip1"
        Me.cmsGrid.Size = New System.Drawing.Size(166, 296)
        '
        'cmiID
        '
        Me.cmiID.CheckOnClick = True
        Me.cmiID.Name = "cmiID"
        Me.cmiID.Size = New System.Drawing.Size(165, 22)
        Me.cmiID.Text = "ID"
        '
        'cmiFilePath
        '
        Me.cmiFilePath.Checked = True
        Me.cmiFilePath.CheckOnClick = True
        Me.cmiFilePath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmiFilePath.Name = "cmiFilePath"
        Me.cmiFilePath.Size = New System.Drawing.Size(165, 22)
        Me.cmiFilePath.Text = "ファイルパス"
        '
        'cmiColor
        '
        Me.cmiColor.Checked = True
        Me.cmiColor.CheckOnClick = True
        Me.cmiColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmiColor.Name = "cmiColor"
        Me.cmiColor.Size = New System.Drawing.Size(165, 22)
        Me.cmiColor.Text = "色"
        '
        'cmiLineStyle
        '
        Me.cmiLineStyle.Checked = True
        Me.cmiLineStyle.CheckOnClick = True
        Me.cmiLineStyle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmiLineStyle.Name = "cmiLineStyle"
        Me.cmiLineStyle.Size = New System.Drawing.Size(165, 22)
        Me.cmiLineStyle.Text = "線種"
        '
        'cmiWeight
        '
        Me.cmiWeight.Checked = True
        Me.cmiWeight.CheckOnClick = True
        Me.cmiWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmiWeight.Name = "cmiWeight"
        Me.cmiWeight.Size = New System.Drawing.Size(165, 22)
        Me.cmiWeight.Text = "線幅"
        '
        'cmiDescription
        '
        Me.cmiDescription.CheckOnClick = True
        Me.cmiDescription.Name = "cmiDescription"
        Me.cmiDescription.Size = New System.Drawing.Size(165, 22)
        Me.cmiDescription.Text = "注記"
        '
        'cmiInUse
        '
        Me.cmiInUse.Checked = True
        Me.cmiInUse.CheckOnClick = True
        Me.cmiInUse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmiInUse.Name = "cmiInUse"
        Me.cmiInUse.Size = New System.Drawing.Size(165, 22)
        Me.cmiInUse.Text = "使用中"
        '
        'cmiLibrary
        '
        Me.cmiLibrary.CheckOnClick = True
        Me.cmiLibrary.Name = "cmiLibrary"
        Me.cmiLibrary.Size = New System.Drawing.Size(165, 22)
        Me.cmiLibrary.Text = "ライブラリ"
        '
        'cmiDisplay
        '
        Me.cmiDisplay.CheckOnClick = True
        Me.cmiDisplay.Name = "cmiDisplay"
        Me.cmiDisplay.Size = New System.Drawing.Size(165, 22)
        Me.cmiDisplay.Text = "表示"
        '
        'cmiLock
        '
        Me.cmiLock.CheckOnClick = True
        Me.cmiLock.Name = "cmiLock"
        Me.cmiLock.Size = New System.Drawing.Size(165, 22)
        Me.cmiLock.Text = "ロック"
        '
        'cmiFreeze
        '
        Me.cmiFreeze.CheckOnClick = True
        Me.cmiFreeze.Name = "cmiFreeze"
        Me.cmiFreeze.Size = New System.Drawing.Size(165, 22)
        Me.cmiFreeze.Text = "フリーズ"
        '
        'cmiPlot
        '
        Me.cmiPlot.CheckOnClick = True
        Me.cmiPlot.Name = "cmiPlot"
        Me.cmiPlot.Size = New System.Drawing.Size(165, 22)
        Me.cmiPlot.Text = "プロット"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(162, 6)
        '
        'cmiHideNoUseLevel
        '
        Me.cmiHideNoUseLevel.CheckOnClick = True
        Me.cmiHideNoUseLevel.Name = "cmiHideNoUseLevel"
        Me.cmiHideNoUseLevel.Size = New System.Drawing.Size(165, 22)
        Me.cmiHideNoUseLevel.Text = "未使用レイヤを隠す"
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(5, 34)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(53, 12)
        Me.lblFile.TabIndex = 2
        Me.lblFile.Text = "ファイル名:"
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssiMessage, Me.ssiProgress})
        Me.ssMain.Location = New System.Drawing.Point(0, 409)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(662, 22)
        Me.ssMain.TabIndex = 4
        Me.ssMain.Text = "StatusStrip1"
        '
        'ssiMessage
        '
        Me.ssiMessage.Name = "ssiMessage"
        Me.ssiMessage.Size = New System.Drawing.Size(647, 17)
        Me.ssiMessage.Spring = True
        Me.ssiMessage.Text = "図面ファイルをドラッグ＆ドロップしてください"
        Me.ssiMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssiProgress
        '
        Me.ssiProgress.ForeColor = System.Drawing.Color.Red
        Me.ssiProgress.Name = "ssiProgress"
        Me.ssiProgress.Size = New System.Drawing.Size(100, 16)
        Me.ssiProgress.Visible = False
        '
        'OFDDGN
        '
        Me.OFDDGN.Filter = "図面ファイル(*.dgn;*.dwg;*.dxf)|*.dgn;*.dwg;*.dxf"
        Me.OFDDGN.Multiselect = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsiOpen, Me.ToolStripSeparator1, Me.tsiClear, Me.ToolStripSeparator2, Me.tsiTopMost, Me.tsiHelp, Me.ToolStripSeparator3, Me.tsiDispVisible, Me.ToolStripSeparator4, Me.tsiDispSelect})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(662, 25)
        Me.ToolStrip2.TabIndex = 6
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsiOpen
        '
        Me.tsiOpen.Enabled = False
        Me.tsiOpen.Image = CType(resources.GetObject("tsiOpen.Image"), System.Drawing.Image)
        Me.tsiOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsiOpen.Name = "tsiOpen"
        Me.tsiOpen.Size = New System.Drawing.Size(43, 22)
        Me.tsiOpen.Text = "開く"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsiClear
        '
        Me.tsiClear.Image = CType(resources.GetObject("tsiClear.Image"), System.Drawing.Image)
        Me.tsiClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsiClear.Name = "tsiClear"
        Me.tsiClear.Size = New System.Drawing.Size(49, 22)
        Me.tsiClear.Text = "クリア"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsiTopMost
        '
        Me.tsiTopMost.CheckOnClick = True
        Me.tsiTopMost.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsiTopMost.Image = CType(resources.GetObject("tsiTopMost.Image"), System.Drawing.Image)
        Me.tsiTopMost.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsiTopMost.Name = "tsiTopMost"
        Me.tsiTopMost.Size = New System.Drawing.Size(57, 22)
        Me.tsiTopMost.Text = "手前表示"
        '
        'tsiHelp
        '
        Me.tsiHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsiHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsiHelp.Image = CType(resources.GetObject("tsiHelp.Image"), System.Drawing.Image)
        Me.tsiHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsiHelp.Name = "tsiHelp"
        Me.tsiHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsiHelp.Text = "ヘルプ"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsiDispVisible
        '
        Me.tsiDispVisible.Checked = True
        Me.tsiDispVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsiDispVisible.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsiDispVisible.Image = CType(resources.GetObject("tsiDispVisible.Image"), System.Drawing.Image)
        Me.tsiDispVisible.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsiDispVisible.Name = "tsiDispVisible"
        Me.tsiDispVisible.Size = New System.Drawing.Size(45, 22)
        Me.tsiDispVisible.Text = "表示式"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsiDispSelect
        '
        Me.tsiDispSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsiDispSelect.Image = CType(resources.GetObject("tsiDispSelect.Image"), System.Drawing.Image)
        Me.tsiDispSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsiDispSelect.Name = "tsiDispSelect"
        Me.tsiDispSelect.Size = New System.Drawing.Size(45, 22)
        Me.tsiDispSelect.Text = "選択式"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 431)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.dgList)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.cboFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.Text = "レイヤリスト"
        CType(Me.dgList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGrid.ResumeLayout(False)
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboFile As System.Windows.Forms.ComboBox
    Friend WithEvents dgList As System.Windows.Forms.DataGridView
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents ssiMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssiProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents OFDDGN As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmsGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiFreeze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiLineStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiWeight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiInUse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsiOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsiClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmiDescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiLibrary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiTopMost As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsiHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiHideNoUseLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiFilePath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgiID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiFileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiFilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiLineStyle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgiInUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgiLibrary As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgiDisplay As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgiLock As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgiFreeze As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgiPlot As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsiDispSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsiDispVisible As System.Windows.Forms.ToolStripButton

End Class
