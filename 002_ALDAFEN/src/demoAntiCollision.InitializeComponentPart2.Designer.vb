Partial Class demoAntiCollision
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'lvTagList
        '
        Me.lvTagList.HideSelection = False
        Me.lvTagList.ItemRenderer = Nothing
        Me.lvTagList.LabelEdit = True
        Me.lvTagList.Location = New System.Drawing.Point(3, 3)
        Me.lvTagList.MultiSelect = False
        Me.lvTagList.Name = "lvTagList"
        Me.lvTagList.OwnerDraw = True
        Me.lvTagList.ShowGroups = False
        Me.lvTagList.Size = New System.Drawing.Size(838, 388)
        Me.lvTagList.SmallImageList = Me.StatusImageList
        Me.lvTagList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvTagList.StateImageList = Me.StatusImageList
        Me.lvTagList.TabIndex = 8
        Me.lvTagList.UseAlternatingBackColors = True
        Me.lvTagList.UseCompatibleStateImageBehavior = False
        Me.lvTagList.View = System.Windows.Forms.View.Details
        '
        'lvcTagUID
        '
        Me.lvcTagUID.AspectName = "Uid"
        Me.lvcTagUID.AspectToStringFormat = "{0:X16}"
        Me.lvcTagUID.IsEditable = False
        Me.lvcTagUID.Text = "UID"
        Me.lvcTagUID.Width = 120
        '
        'lvcTagNumber
        '
        Me.lvcTagNumber.AspectName = "TagNumber"
        Me.lvcTagNumber.AspectToStringFormat = "{0:N0}"
        Me.lvcTagNumber.IsEditable = False
        Me.lvcTagNumber.Text = "検出№"
        Me.lvcTagNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcTagNumber.ToolTipText = "UID検出番号"
        Me.lvcTagNumber.Width = 52
        '
        'lvcText
        '
        Me.lvcText.AspectName = "Text"
        Me.lvcText.Text = "コメント"
        '
        'lvcStatus
        '
        Me.lvcStatus.AspectName = "LastStatus"
        Me.lvcStatus.AspectToStringFormat = "{0:G}"
        Me.lvcStatus.IsEditable = False
        Me.lvcStatus.Text = "検出状態"
        Me.lvcStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvcStatus.Width = 66
        '
        'lvcHistory
        '
        Me.lvcHistory.AspectName = "DitectHist"
        Me.lvcHistory.IsEditable = False
        Me.lvcHistory.Text = "検出履歴"
        Me.lvcHistory.Width = 210
        '
        'lcvDitectRate
        '
        Me.lcvDitectRate.AspectName = "DitectRate"
        Me.lcvDitectRate.AspectToStringFormat = "{0:P2}"
        Me.lcvDitectRate.IsEditable = False
        Me.lcvDitectRate.Text = "検出率"
        Me.lcvDitectRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lcvDitectRate.Width = 52
        '
        'lvcLastTime
        '
        Me.lvcLastTime.AspectName = "LastTime"
        Me.lvcLastTime.AspectToStringFormat = "{0:yy.MM.dd HH:mm:ss}"
        Me.lvcLastTime.IsEditable = False
        Me.lvcLastTime.Text = "最終検出"
        Me.lvcLastTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcLastTime.Width = 90
        '
        'lvcFirstTime
        '
        Me.lvcFirstTime.AspectName = "FirstTime"
        Me.lvcFirstTime.AspectToStringFormat = "{0:yy.MM.dd HH:mm:ss}"
        Me.lvcFirstTime.IsEditable = False
        Me.lvcFirstTime.Text = "初回検出"
        Me.lvcFirstTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcFirstTime.Width = 90
        '
        'lvcDitectTimes
        '
        Me.lvcDitectTimes.AspectName = "DitectTimes"
        Me.lvcDitectTimes.AspectToStringFormat = "{0:N0}"
        Me.lvcDitectTimes.IsEditable = False
        Me.lvcDitectTimes.Text = "検出回数"
        Me.lvcDitectTimes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcDitectTimes.Width = 66
        '
        'lvcCheckTimes
        '
        Me.lvcCheckTimes.AspectName = "CheckTimes"
        Me.lvcCheckTimes.AspectToStringFormat = "{0:N0}"
        Me.lvcCheckTimes.IsEditable = False
        Me.lvcCheckTimes.Text = "チェック回数"
        Me.lvcCheckTimes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpTimeChart
        '
        Me.tpTimeChart.Controls.Add(Me.SplitContainer2)
        Me.tpTimeChart.Location = New System.Drawing.Point(4, 22)
        Me.tpTimeChart.Name = "tpTimeChart"
        Me.tpTimeChart.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTimeChart.Size = New System.Drawing.Size(844, 394)
        Me.tpTimeChart.TabIndex = 4
        Me.tpTimeChart.Text = "検出時間/検出数"
        Me.tpTimeChart.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.zgTimeChart)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.lvTimeOfUids)
        Me.SplitContainer2.Size = New System.Drawing.Size(838, 388)
        Me.SplitContainer2.SplitterDistance = 258
        Me.SplitContainer2.TabIndex = 0
        '
        'zgTimeChart
        '
        Me.zgTimeChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.zgTimeChart.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zgTimeChart.IsPrintScaleAll = False
        Me.zgTimeChart.Location = New System.Drawing.Point(0, 0)
        Me.zgTimeChart.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.zgTimeChart.Name = "zgTimeChart"
        Me.zgTimeChart.ScrollGrace = 0.0R
        Me.zgTimeChart.ScrollMaxX = 0.0R
        Me.zgTimeChart.ScrollMaxY = 0.0R
        Me.zgTimeChart.ScrollMaxY2 = 0.0R
        Me.zgTimeChart.ScrollMinX = 0.0R
        Me.zgTimeChart.ScrollMinY = 0.0R
        Me.zgTimeChart.ScrollMinY2 = 0.0R
        Me.zgTimeChart.Size = New System.Drawing.Size(838, 258)
        Me.zgTimeChart.TabIndex = 0
        '
        'lvTimeOfUids
        '
        Me.lvTimeOfUids.AllColumns.Add(Me.ColumnHead)
        Me.lvTimeOfUids.AllColumns.Add(Me.ColumnTOUUIDs)
        Me.lvTimeOfUids.AllColumns.Add(Me.ColumnTOUCount)
        Me.lvTimeOfUids.AllColumns.Add(Me.ColumnTOUAvgTime)
        Me.lvTimeOfUids.AllColumns.Add(Me.ColumnTOUMinTime)
        Me.lvTimeOfUids.AllColumns.Add(Me.ColumnTOUMaxTime)
        Me.lvTimeOfUids.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lvTimeOfUids.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHead, Me.ColumnTOUUIDs, Me.ColumnTOUCount, Me.ColumnTOUAvgTime, Me.ColumnTOUMinTime, Me.ColumnTOUMaxTime})
        Me.lvTimeOfUids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTimeOfUids.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvTimeOfUids.FullRowSelect = True
        Me.lvTimeOfUids.GridLines = True
        Me.lvTimeOfUids.HideSelection = False
        Me.lvTimeOfUids.ItemRenderer = Nothing
        Me.lvTimeOfUids.Location = New System.Drawing.Point(0, 0)
        Me.lvTimeOfUids.MultiSelect = False
        Me.lvTimeOfUids.Name = "lvTimeOfUids"
        Me.lvTimeOfUids.ShowGroups = False
        Me.lvTimeOfUids.Size = New System.Drawing.Size(838, 126)
        Me.lvTimeOfUids.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvTimeOfUids.TabIndex = 9
        Me.lvTimeOfUids.UseAlternatingBackColors = True
        Me.lvTimeOfUids.UseCompatibleStateImageBehavior = False
        Me.lvTimeOfUids.View = System.Windows.Forms.View.Details
        Me.lvTimeOfUids.VirtualMode = True
        '
        'ColumnHead
        '
        Me.ColumnHead.IsEditable = False
        Me.ColumnHead.MaximumWidth = 20
        Me.ColumnHead.MinimumWidth = 20
        Me.ColumnHead.Text = ""
        Me.ColumnHead.Width = 20
        '
        'ColumnTOUUIDs
        '
        Me.ColumnTOUUIDs.AspectToStringFormat = "{0:N0}"
        Me.ColumnTOUUIDs.IsEditable = False
        Me.ColumnTOUUIDs.Text = "UID検出数"
        Me.ColumnTOUUIDs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnTOUUIDs.Width = 88
        '
        'ColumnTOUCount
        '
        Me.ColumnTOUCount.AspectToStringFormat = "{0:N0}"
        Me.ColumnTOUCount.IsEditable = False
        Me.ColumnTOUCount.Text = "検出回数"
        Me.ColumnTOUCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnTOUCount.Width = 88
        '
        'ColumnTOUAvgTime
        '
        Me.ColumnTOUAvgTime.AspectToStringFormat = "{0:N2} sec"
        Me.ColumnTOUAvgTime.IsEditable = False
        Me.ColumnTOUAvgTime.Text = "平均時間"
        Me.ColumnTOUAvgTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnTOUAvgTime.Width = 88
        '
        'ColumnTOUMinTime
        '
        Me.ColumnTOUMinTime.AspectToStringFormat = "{0:N2} sec"
        Me.ColumnTOUMinTime.IsEditable = False
        Me.ColumnTOUMinTime.Text = "最短時間"
        Me.ColumnTOUMinTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnTOUMinTime.Width = 88
        '
        'ColumnTOUMaxTime
        '
        Me.ColumnTOUMaxTime.AspectToStringFormat = "{0:N2} sec"
        Me.ColumnTOUMaxTime.IsEditable = False
        Me.ColumnTOUMaxTime.Text = "最長時間"
        Me.ColumnTOUMaxTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnTOUMaxTime.Width = 88
        '
        'tpHoldUIDs
        '
        Me.tpHoldUIDs.Controls.Add(Me.SplitContainer3)
        Me.tpHoldUIDs.Location = New System.Drawing.Point(4, 22)
        Me.tpHoldUIDs.Name = "tpHoldUIDs"
        Me.tpHoldUIDs.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHoldUIDs.Size = New System.Drawing.Size(844, 394)
        Me.tpHoldUIDs.TabIndex = 7
        Me.tpHoldUIDs.Text = "ホールド表示"
        Me.tpHoldUIDs.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount8)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount7)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount6)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount5)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount4)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCountLabel)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(838, 388)
        Me.SplitContainer3.SplitterDistance = 76
        Me.SplitContainer3.TabIndex = 14
        '
        'lblCount8
        '
        Me.lblCount8.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount8.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount8.Location = New System.Drawing.Point(724, 20)
        Me.lblCount8.Name = "lblCount8"
        Me.lblCount8.Size = New System.Drawing.Size(80, 48)
        Me.lblCount8.TabIndex = 24
        Me.lblCount8.Text = "100"
        Me.lblCount8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount7
        '
        Me.lblCount7.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount7.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount7.Location = New System.Drawing.Point(644, 20)
        Me.lblCount7.Name = "lblCount7"
        Me.lblCount7.Size = New System.Drawing.Size(80, 48)
        Me.lblCount7.TabIndex = 23
        Me.lblCount7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount6
        '
        Me.lblCount6.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount6.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount6.Location = New System.Drawing.Point(564, 20)
        Me.lblCount6.Name = "lblCount6"
        Me.lblCount6.Size = New System.Drawing.Size(80, 48)
        Me.lblCount6.TabIndex = 22
        Me.lblCount6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount5
        '
        Me.lblCount5.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount5.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount5.Location = New System.Drawing.Point(484, 20)
        Me.lblCount5.Name = "lblCount5"
        Me.lblCount5.Size = New System.Drawing.Size(80, 48)
        Me.lblCount5.TabIndex = 21
        Me.lblCount5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount4
        '
        Me.lblCount4.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount4.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount4.Location = New System.Drawing.Point(404, 20)
        Me.lblCount4.Name = "lblCount4"
        Me.lblCount4.Size = New System.Drawing.Size(80, 48)
        Me.lblCount4.TabIndex = 20
        Me.lblCount4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount3
        '
        Me.lblCount3.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount3.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount3.Location = New System.Drawing.Point(324, 20)
        Me.lblCount3.Name = "lblCount3"
        Me.lblCount3.Size = New System.Drawing.Size(80, 48)
        Me.lblCount3.TabIndex = 19
        Me.lblCount3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount2
        '
        Me.lblCount2.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount2.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount2.Location = New System.Drawing.Point(244, 20)
        Me.lblCount2.Name = "lblCount2"
        Me.lblCount2.Size = New System.Drawing.Size(80, 48)
        Me.lblCount2.TabIndex = 18
        Me.lblCount2.Text = "100"
        Me.lblCount2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount1
        '
        Me.lblCount1.BackColor = System.Drawing.Color.Cyan
        Me.lblCount1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount1.Font = New System.Drawing.Font("MS UI Gothic", 32.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount1.Location = New System.Drawing.Point(136, 12)
        Me.lblCount1.Name = "lblCount1"
        Me.lblCount1.Size = New System.Drawing.Size(96, 56)
        Me.lblCount1.TabIndex = 17
        Me.lblCount1.Text = "100"
        Me.lblCount1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCountLabel
        '
        Me.lblCountLabel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCountLabel.Location = New System.Drawing.Point(28, 28)
        Me.lblCountLabel.Name = "lblCountLabel"
        Me.lblCountLabel.Size = New System.Drawing.Size(108, 29)
        Me.lblCountLabel.TabIndex = 15
        Me.lblCountLabel.Text = "検出状況"
        Me.lblCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.grpKeepUID)
        Me.SplitContainer4.Panel1.Controls.Add(Me.lblTotalCount)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer4.Panel1.Controls.Add(Me.tlpCounter)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.gridUID)
        Me.SplitContainer4.Size = New System.Drawing.Size(838, 308)
        Me.SplitContainer4.SplitterDistance = 343
        Me.SplitContainer4.TabIndex = 12
        '
        'grpKeepUID
        '
        Me.grpKeepUID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpKeepUID.Controls.Add(Me.chkUnknown)
        Me.grpKeepUID.Controls.Add(Me.btnClearUID)
        Me.grpKeepUID.Controls.Add(Me.optKeepUID_NON)
        Me.grpKeepUID.Controls.Add(Me.optKeepUID)
        Me.grpKeepUID.Controls.Add(Me.btnLoadUID)
        Me.grpKeepUID.Controls.Add(Me.btnSaveUID)
        Me.grpKeepUID.Location = New System.Drawing.Point(11, 212)
        Me.grpKeepUID.Name = "grpKeepUID"
        Me.grpKeepUID.Size = New System.Drawing.Size(321, 91)
        Me.grpKeepUID.TabIndex = 19
        Me.grpKeepUID.TabStop = False
        Me.grpKeepUID.Text = "表示UID"
        '
        'chkUnknown
        '
        Me.chkUnknown.AutoSize = True
        Me.chkUnknown.Enabled = False
        Me.chkUnknown.Location = New System.Drawing.Point(103, 70)
        Me.chkUnknown.Name = "chkUnknown"
        Me.chkUnknown.Size = New System.Drawing.Size(152, 16)
        Me.chkUnknown.TabIndex = 117
        Me.chkUnknown.Text = "登録UID以外はエラー表示"
        Me.chkUnknown.UseVisualStyleBackColor = True
        '
        'btnClearUID
        '
        Me.btnClearUID.Location = New System.Drawing.Point(21, 40)
        Me.btnClearUID.Name = "btnClearUID"
        Me.btnClearUID.Size = New System.Drawing.Size(69, 26)
        Me.btnClearUID.TabIndex = 21
        Me.btnClearUID.Text = "クリア"
        Me.btnClearUID.UseVisualStyleBackColor = True
        '
        'optKeepUID_NON
        '
        Me.optKeepUID_NON.AutoSize = True
        Me.optKeepUID_NON.Checked = True
        Me.optKeepUID_NON.Location = New System.Drawing.Point(143, 18)
        Me.optKeepUID_NON.Name = "optKeepUID_NON"
        Me.optKeepUID_NON.Size = New System.Drawing.Size(84, 16)
        Me.optKeepUID_NON.TabIndex = 20
        Me.optKeepUID_NON.TabStop = True
        Me.optKeepUID_NON.Text = "Start時クリア"
        Me.optKeepUID_NON.UseVisualStyleBackColor = True
        '
        'optKeepUID
        '
        Me.optKeepUID.AutoSize = True
        Me.optKeepUID.Location = New System.Drawing.Point(m_HoldUidRows, 18)
        Me.optKeepUID.Name = "optKeepUID"
        Me.optKeepUID.Size = New System.Drawing.Size(66, 16)
        Me.optKeepUID.TabIndex = 19
        Me.optKeepUID.TabStop = True
        Me.optKeepUID.Text = "保持する"
        Me.optKeepUID.UseVisualStyleBackColor = True
        '
        'btnLoadUID
        '
        Me.btnLoadUID.Location = New System.Drawing.Point(103, 40)
        Me.btnLoadUID.Name = "btnLoadUID"
        Me.btnLoadUID.Size = New System.Drawing.Size(91, 26)
        Me.btnLoadUID.TabIndex = 22
        Me.btnLoadUID.Text = "ファイルから読込"
        Me.btnLoadUID.UseVisualStyleBackColor = True
        '
        'btnSaveUID
        '
        Me.btnSaveUID.Location = New System.Drawing.Point(210, 40)
        Me.btnSaveUID.Name = "btnSaveUID"
        Me.btnSaveUID.Size = New System.Drawing.Size(91, 26)
        Me.btnSaveUID.TabIndex = 23
        Me.btnSaveUID.Text = "ファイルに保存"
        Me.btnSaveUID.UseVisualStyleBackColor = True
        '
        'lblTotalCount
        '
        Me.lblTotalCount.BackColor = System.Drawing.Color.Cyan
        Me.lblTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalCount.Font = New System.Drawing.Font("MS UI Gothic", 80.0!)
        Me.lblTotalCount.Location = New System.Drawing.Point(11, 45)
        Me.lblTotalCount.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(321, 120)
        Me.lblTotalCount.TabIndex = 17
        Me.lblTotalCount.Text = "999"
        Me.lblTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(321, 34)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "トータル検出数"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpCounter
        '
        Me.tlpCounter.ColumnCount = 3
        Me.tlpCounter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpCounter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpCounter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpCounter.Controls.Add(Me.Panel2, 0, 0)
        Me.tlpCounter.Controls.Add(Me.Panel3, 1, 0)
        Me.tlpCounter.Controls.Add(Me.Panel4, 2, 0)
        Me.tlpCounter.Location = New System.Drawing.Point(11, 168)
        Me.tlpCounter.Name = "tlpCounter"
        Me.tlpCounter.RowCount = 1
        Me.tlpCounter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCounter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpCounter.Size = New System.Drawing.Size(321, 38)
        Me.tlpCounter.TabIndex = 1
        Me.tlpCounter.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblReg)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(101, 32)
        Me.Panel2.TabIndex = 20
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.lblReg.Location = New System.Drawing.Point(44, 0)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(57, 32)
        Me.lblReg.TabIndex = 0
        Me.lblReg.Text = "0"
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 32)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "登録"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblNrm)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(110, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(101, 32)
        Me.Panel3.TabIndex = 20
        '
        'lblNrm
        '
        Me.lblNrm.BackColor = System.Drawing.Color.LightBlue
        Me.lblNrm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNrm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNrm.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.lblNrm.Location = New System.Drawing.Point(44, 0)
        Me.lblNrm.Name = "lblNrm"
        Me.lblNrm.Size = New System.Drawing.Size(57, 32)
        Me.lblNrm.TabIndex = 0
        Me.lblNrm.Text = "0"
        Me.lblNrm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label35.Location = New System.Drawing.Point(0, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 32)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "正常"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblErr)
        Me.Panel4.Controls.Add(Me.Label37)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(217, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(101, 32)
        Me.Panel4.TabIndex = 20
        '
        'lblErr
        '
        Me.lblErr.BackColor = System.Drawing.Color.Red
        Me.lblErr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblErr.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.lblErr.Location = New System.Drawing.Point(44, 0)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(57, 32)
        Me.lblErr.TabIndex = 0
        Me.lblErr.Text = "0"
        Me.lblErr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(44, 32)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "エラー"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gridUID
        '
        Me.gridUID.AllowUserToAddRows = False
        Me.gridUID.AllowUserToDeleteRows = False
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.Color.Black
        Me.gridUID.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle53
        Me.gridUID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gridUID.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridUID.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle54.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridUID.DefaultCellStyle = DataGridViewCellStyle54
        Me.gridUID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridUID.GridColor = System.Drawing.SystemColors.HotTrack
        Me.gridUID.Location = New System.Drawing.Point(0, 0)
        Me.gridUID.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.gridUID.MultiSelect = False
        Me.gridUID.Name = "gridUID"
        Me.gridUID.ReadOnly = True
        Me.gridUID.RowHeadersWidth = 32
        Me.gridUID.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridUID.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Gray
        Me.gridUID.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gridUID.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Gray
        Me.gridUID.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.gridUID.RowTemplate.Height = 16
        Me.gridUID.RowTemplate.ReadOnly = True
        Me.gridUID.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridUID.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridUID.ShowCellToolTips = False
        Me.gridUID.Size = New System.Drawing.Size(491, 308)
        Me.gridUID.TabIndex = 12
        Me.gridUID.TabStop = False
        '
        'Column1
        '
        Me.Column1.FillWeight = 110.0!
        Me.Column1.HeaderText = "0"
        Me.Column1.MaxInputLength = 16
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 110
        '
        'Column2
        '
        Me.Column2.HeaderText = "25"
        Me.Column2.MaxInputLength = 16
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 110
        '
        'Column3
        '
        Me.Column3.HeaderText = "50"
        Me.Column3.MaxInputLength = 16
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 110
        '
        'Column4
        '
        Me.Column4.HeaderText = "75"
        Me.Column4.MaxInputLength = 16
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.HeaderText = "100"
        Me.Column5.MaxInputLength = 16
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 110
        '
        'tpMemoryBlock
        '
        Me.tpMemoryBlock.Controls.Add(Me.splitMemoryBlock)
        Me.tpMemoryBlock.Location = New System.Drawing.Point(4, 22)
        Me.tpMemoryBlock.Name = "tpMemoryBlock"
        Me.tpMemoryBlock.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMemoryBlock.Size = New System.Drawing.Size(844, 394)
        Me.tpMemoryBlock.TabIndex = 8
        Me.tpMemoryBlock.Text = "メモリブロック"
        Me.tpMemoryBlock.UseVisualStyleBackColor = True
        '
        'splitMemoryBlock
        '
        Me.splitMemoryBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMemoryBlock.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitMemoryBlock.Location = New System.Drawing.Point(3, 3)
        Me.splitMemoryBlock.Name = "splitMemoryBlock"
        Me.splitMemoryBlock.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitMemoryBlock.Panel1
        '
        Me.splitMemoryBlock.Panel1.Controls.Add(Me.grpMemoryBlock3)
        Me.splitMemoryBlock.Panel1.Controls.Add(Me.grpMemoryBlock2)
        Me.splitMemoryBlock.Panel1.Controls.Add(Me.grpMemoryBlock1)
        '
        'splitMemoryBlock.Panel2
        '
        Me.splitMemoryBlock.Panel2.Controls.Add(Me.gridMemoryBlock)
        Me.splitMemoryBlock.Size = New System.Drawing.Size(838, 388)
        Me.splitMemoryBlock.SplitterDistance = 97
        Me.splitMemoryBlock.TabIndex = 0
        '
        'grpMemoryBlock3
        '
        Me.grpMemoryBlock3.Controls.Add(Me.chkEveryWrite)
        Me.grpMemoryBlock3.Controls.Add(Me.Label19)
        Me.grpMemoryBlock3.Controls.Add(Me.txtData04)
        Me.grpMemoryBlock3.Controls.Add(Me.txtData03)
        Me.grpMemoryBlock3.Controls.Add(Me.txtData02)
        Me.grpMemoryBlock3.Controls.Add(Me.txtData01)
        Me.grpMemoryBlock3.Controls.Add(Me.Label18)
        Me.grpMemoryBlock3.Controls.Add(Me.numWriteBlock)
        Me.grpMemoryBlock3.Controls.Add(Me.optWriteData)
        Me.grpMemoryBlock3.Controls.Add(Me.chkVerify)
        Me.grpMemoryBlock3.Controls.Add(Me.optWriteUID)
        Me.grpMemoryBlock3.Location = New System.Drawing.Point(336, 4)
        Me.grpMemoryBlock3.Name = "grpMemoryBlock3"
        Me.grpMemoryBlock3.Size = New System.Drawing.Size(448, 84)
        Me.grpMemoryBlock3.TabIndex = 2
        Me.grpMemoryBlock3.TabStop = False
        Me.grpMemoryBlock3.Text = "書込み動作"
        '
        'chkEveryWrite
        '
        Me.chkEveryWrite.AutoSize = True
        Me.chkEveryWrite.Location = New System.Drawing.Point(112, 60)
        Me.chkEveryWrite.Name = "chkEveryWrite"
        Me.chkEveryWrite.Size = New System.Drawing.Size(119, 16)
        Me.chkEveryWrite.TabIndex = 130
        Me.chkEveryWrite.Text = "検出時毎回書込み"
        Me.chkEveryWrite.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(240, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 12)
        Me.Label19.TabIndex = 129
        Me.Label19.Text = "書込みデータ(Hex)"
        '
        'txtData04
        '
        Me.txtData04.Location = New System.Drawing.Point(412, 56)
        Me.txtData04.MaxLength = 2
        Me.txtData04.Name = "txtData04"
        Me.txtData04.Size = New System.Drawing.Size(20, 19)
        Me.txtData04.TabIndex = 128
        Me.txtData04.Text = "00"
        '
        'txtData03
        '
        Me.txtData03.Location = New System.Drawing.Point(388, 56)
        Me.txtData03.MaxLength = 2
        Me.txtData03.Name = "txtData03"
        Me.txtData03.Size = New System.Drawing.Size(20, 19)
        Me.txtData03.TabIndex = 127
        Me.txtData03.Text = "00"
        '
        'txtData02
        '
        Me.txtData02.Location = New System.Drawing.Point(364, 56)
        Me.txtData02.MaxLength = 2
        Me.txtData02.Name = "txtData02"
        Me.txtData02.Size = New System.Drawing.Size(20, 19)
        Me.txtData02.TabIndex = 126
        Me.txtData02.Text = "00"
        '
        'txtData01
        '
        Me.txtData01.Location = New System.Drawing.Point(340, 56)
        Me.txtData01.MaxLength = 2
        Me.txtData01.Name = "txtData01"
        Me.txtData01.Size = New System.Drawing.Size(20, 19)
        Me.txtData01.TabIndex = 125
        Me.txtData01.Text = "00"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(272, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 12)
        Me.Label18.TabIndex = 124
        Me.Label18.Text = "Block数"
        '
        'numWriteBlock
        '
        Me.numWriteBlock.Location = New System.Drawing.Point(320, 32)
        Me.numWriteBlock.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numWriteBlock.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWriteBlock.Name = "numWriteBlock"
        Me.numWriteBlock.Size = New System.Drawing.Size(44, 19)
        Me.numWriteBlock.TabIndex = 123
        Me.numWriteBlock.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numWriteBlock.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'optWriteData
        '
        Me.optWriteData.AutoSize = True
        Me.optWriteData.Location = New System.Drawing.Point(16, 36)
        Me.optWriteData.Name = "optWriteData"
        Me.optWriteData.Size = New System.Drawing.Size(241, 16)
        Me.optWriteData.TabIndex = 4
        Me.optWriteData.Text = "任意の値を指定ブロック数だけ繰り返し書込む"
        Me.optWriteData.UseVisualStyleBackColor = True
        '
        'chkVerify
        '
        Me.chkVerify.AutoSize = True
        Me.chkVerify.Location = New System.Drawing.Point(12, 60)
        Me.chkVerify.Name = "chkVerify"
        Me.chkVerify.Size = New System.Drawing.Size(93, 16)
        Me.chkVerify.TabIndex = 3
        Me.chkVerify.Text = "ベリファイを行う"
        Me.chkVerify.UseVisualStyleBackColor = True
        '
        'optWriteUID
        '
        Me.optWriteUID.AutoSize = True
        Me.optWriteUID.Checked = True
        Me.optWriteUID.Location = New System.Drawing.Point(16, 16)
        Me.optWriteUID.Name = "optWriteUID"
        Me.optWriteUID.Size = New System.Drawing.Size(155, 16)
        Me.optWriteUID.TabIndex = 2
        Me.optWriteUID.TabStop = True
        Me.optWriteUID.Text = "先頭２BlockにUIDを書込む"
        Me.optWriteUID.UseVisualStyleBackColor = True
        '
        'grpMemoryBlock2
        '
        Me.grpMemoryBlock2.Controls.Add(Me.chkEveryRead)
        Me.grpMemoryBlock2.Controls.Add(Me.Label9)
        Me.grpMemoryBlock2.Controls.Add(Me.numBlock)
        Me.grpMemoryBlock2.Location = New System.Drawing.Point(188, 4)
        Me.grpMemoryBlock2.Name = "grpMemoryBlock2"
        Me.grpMemoryBlock2.Size = New System.Drawing.Size(144, 84)
        Me.grpMemoryBlock2.TabIndex = 1
        Me.grpMemoryBlock2.TabStop = False
        Me.grpMemoryBlock2.Text = "読込み動作"
        '
        'chkEveryRead
        '
        Me.chkEveryRead.AutoSize = True
        Me.chkEveryRead.Location = New System.Drawing.Point(16, 28)
        Me.chkEveryRead.Name = "chkEveryRead"
        Me.chkEveryRead.Size = New System.Drawing.Size(119, 16)
        Me.chkEveryRead.TabIndex = 131
        Me.chkEveryRead.Text = "検出時毎回読込み"
        Me.chkEveryRead.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 12)
        Me.Label9.TabIndex = 122
        Me.Label9.Text = "Block数"
        '
        'numBlock
        '
        Me.numBlock.Location = New System.Drawing.Point(72, 52)
        Me.numBlock.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numBlock.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBlock.Name = "numBlock"
        Me.numBlock.Size = New System.Drawing.Size(44, 19)
        Me.numBlock.TabIndex = 121
        Me.numBlock.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numBlock.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'grpMemoryBlock1
        '
        Me.grpMemoryBlock1.Controls.Add(Me.optWrite)
        Me.grpMemoryBlock1.Controls.Add(Me.optRead)
        Me.grpMemoryBlock1.Controls.Add(Me.optOnlyUID)
        Me.grpMemoryBlock1.Location = New System.Drawing.Point(4, 4)
        Me.grpMemoryBlock1.Name = "grpMemoryBlock1"
        Me.grpMemoryBlock1.Size = New System.Drawing.Size(180, 84)
        Me.grpMemoryBlock1.TabIndex = 0
        Me.grpMemoryBlock1.TabStop = False
        Me.grpMemoryBlock1.Text = "タグ検出時動作"
        '
        'optWrite
        '
        Me.optWrite.AutoSize = True
        Me.optWrite.Location = New System.Drawing.Point(20, 56)
        Me.optWrite.Name = "optWrite"
        Me.optWrite.Size = New System.Drawing.Size(115, 16)
        Me.optWrite.TabIndex = 2
        Me.optWrite.Text = "メモリブロック書込み"
        Me.optWrite.UseVisualStyleBackColor = True
        '
        'optRead
        '
        Me.optRead.AutoSize = True
        Me.optRead.Location = New System.Drawing.Point(20, 36)
        Me.optRead.Name = "optRead"
        Me.optRead.Size = New System.Drawing.Size(115, 16)
        Me.optRead.TabIndex = 1
        Me.optRead.Text = "メモリブロック読込み"
        Me.optRead.UseVisualStyleBackColor = True
        '
        'optOnlyUID
        '
        Me.optOnlyUID.AutoSize = True
        Me.optOnlyUID.Checked = True
        Me.optOnlyUID.Location = New System.Drawing.Point(20, 16)
        Me.optOnlyUID.Name = "optOnlyUID"
        Me.optOnlyUID.Size = New System.Drawing.Size(87, 16)
        Me.optOnlyUID.TabIndex = 0
        Me.optOnlyUID.TabStop = True
        Me.optOnlyUID.Text = "UID取得のみ"
        Me.optOnlyUID.UseVisualStyleBackColor = True
        '
        'gridMemoryBlock
        '
        Me.gridMemoryBlock.AllowUserToAddRows = False
        Me.gridMemoryBlock.AllowUserToDeleteRows = False
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.Color.Black
        Me.gridMemoryBlock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle55
        Me.gridMemoryBlock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle56.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle56.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle56.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle56.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridMemoryBlock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle56
        Me.gridMemoryBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridMemoryBlock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle57.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle57.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridMemoryBlock.DefaultCellStyle = DataGridViewCellStyle57
        Me.gridMemoryBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMemoryBlock.GridColor = System.Drawing.SystemColors.HotTrack
        Me.gridMemoryBlock.Location = New System.Drawing.Point(0, 0)
        Me.gridMemoryBlock.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.gridMemoryBlock.MultiSelect = False
        Me.gridMemoryBlock.Name = "gridMemoryBlock"
        Me.gridMemoryBlock.ReadOnly = True
        Me.gridMemoryBlock.RowHeadersWidth = 32
        Me.gridMemoryBlock.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridMemoryBlock.RowTemplate.Height = 16
        Me.gridMemoryBlock.RowTemplate.ReadOnly = True
        Me.gridMemoryBlock.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridMemoryBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridMemoryBlock.Size = New System.Drawing.Size(838, 287)
        Me.gridMemoryBlock.TabIndex = 13
        Me.gridMemoryBlock.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.FillWeight = 110.0!
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "UID"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 16
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 110
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle58
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Block1"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 16
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 110
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "Block2"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 16
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 110
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Frozen = True
        Me.DataGridViewTextBoxColumn4.HeaderText = "Block3"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 16
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 110
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Frozen = True
        Me.DataGridViewTextBoxColumn5.HeaderText = "Block4"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 16
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 110
        '
        'tpAntChart
        '
        Me.tpAntChart.Controls.Add(Me.Panel1)
        Me.tpAntChart.Location = New System.Drawing.Point(4, 22)
        Me.tpAntChart.Name = "tpAntChart"
        Me.tpAntChart.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAntChart.Size = New System.Drawing.Size(844, 394)
        Me.tpAntChart.TabIndex = 9
        Me.tpAntChart.Text = "アンテナ別検出数"
        Me.tpAntChart.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.btnSaveSummery)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.GroupBox17)
        Me.Panel1.Controls.Add(Me.GroupBox16)
        Me.Panel1.Controls.Add(Me.GroupBox15)
        Me.Panel1.Controls.Add(Me.GroupBox14)
        Me.Panel1.Controls.Add(Me.GroupBox13)
        Me.Panel1.Controls.Add(Me.GroupBox12)
        Me.Panel1.Controls.Add(Me.GroupBox11)
        Me.Panel1.Controls.Add(Me.GroupBox10)
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(838, 388)
        Me.Panel1.TabIndex = 0
        '
        'btnSaveSummery
        '
        Me.btnSaveSummery.Enabled = False
        Me.btnSaveSummery.Location = New System.Drawing.Point(720, 10)
        Me.btnSaveSummery.Name = "btnSaveSummery"
        Me.btnSaveSummery.Size = New System.Drawing.Size(91, 26)
        Me.btnSaveSummery.TabIndex = 40
        Me.btnSaveSummery.Text = "ファイルに保存"
        Me.btnSaveSummery.UseVisualStyleBackColor = True
        Me.btnSaveSummery.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(355, 2321)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 12)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "- End Of Page -"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.gridCH16)
        Me.GroupBox17.Location = New System.Drawing.Point(12, 2180)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(700, 138)
        Me.GroupBox17.TabIndex = 34
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "CH16"
        '
        'gridCH16
        '
        Me.gridCH16.AllowUserToAddRows = False
        Me.gridCH16.AllowUserToDeleteRows = False
        Me.gridCH16.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCH16.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn132, Me.DataGridViewTextBoxColumn133, Me.DataGridViewTextBoxColumn134, Me.DataGridViewTextBoxColumn135, Me.DataGridViewTextBoxColumn136, Me.DataGridViewTextBoxColumn137, Me.DataGridViewTextBoxColumn138, Me.DataGridViewTextBoxColumn139, Me.DataGridViewTextBoxColumn140})
        Me.gridCH16.Location = New System.Drawing.Point(16, 17)
        Me.gridCH16.Name = "gridCH16"
        Me.gridCH16.ReadOnly = True
        Me.gridCH16.RowHeadersVisible = False
        Me.gridCH16.RowTemplate.Height = 21
        Me.gridCH16.Size = New System.Drawing.Size(669, 110)
        Me.gridCH16.TabIndex = 1
        '
        'DataGridViewTextBoxColumn132
        '
        Me.DataGridViewTextBoxColumn132.HeaderText = "KEY"
        Me.DataGridViewTextBoxColumn132.Name = "DataGridViewTextBoxColumn132"
        Me.DataGridViewTextBoxColumn132.ReadOnly = True
        Me.DataGridViewTextBoxColumn132.Width = 50
        '
        'DataGridViewTextBoxColumn133
        '
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.DataGridViewTextBoxColumn133.DefaultCellStyle = DataGridViewCellStyle59
        Me.DataGridViewTextBoxColumn133.FillWeight = 88.0!
        Me.DataGridViewTextBoxColumn133.HeaderText = "UID検出数"
        Me.DataGridViewTextBoxColumn133.Name = "DataGridViewTextBoxColumn133"
        Me.DataGridViewTextBoxColumn133.ReadOnly = True
        Me.DataGridViewTextBoxColumn133.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn133.Width = 88
        '
        'DataGridViewTextBoxColumn134
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.DataGridViewTextBoxColumn134.DefaultCellStyle = DataGridViewCellStyle60
        Me.DataGridViewTextBoxColumn134.FillWeight = 88.0!
        Me.DataGridViewTextBoxColumn134.HeaderText = "登録済UID数"
        Me.DataGridViewTextBoxColumn134.Name = "DataGridViewTextBoxColumn134"
        Me.DataGridViewTextBoxColumn134.ReadOnly = True
        Me.DataGridViewTextBoxColumn134.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn134.Width = 88
        '
        'DataGridViewTextBoxColumn135
        '
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.DataGridViewTextBoxColumn135.DefaultCellStyle = DataGridViewCellStyle61
        Me.DataGridViewTextBoxColumn135.FillWeight = 88.0!
        Me.DataGridViewTextBoxColumn135.HeaderText = "未登録UID数"
        Me.DataGridViewTextBoxColumn135.Name = "DataGridViewTextBoxColumn135"
        Me.DataGridViewTextBoxColumn135.ReadOnly = True
        Me.DataGridViewTextBoxColumn135.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn135.Width = 88
        '
        'DataGridViewTextBoxColumn136
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.DataGridViewTextBoxColumn136.DefaultCellStyle = DataGridViewCellStyle62
        Me.DataGridViewTextBoxColumn136.FillWeight = 88.0!
        Me.DataGridViewTextBoxColumn136.HeaderText = "検出回数"
        Me.DataGridViewTextBoxColumn136.Name = "DataGridViewTextBoxColumn136"
        Me.DataGridViewTextBoxColumn136.ReadOnly = True
        Me.DataGridViewTextBoxColumn136.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn136.Width = 88
        '
        'DataGridViewTextBoxColumn137
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle63.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.DataGridViewTextBoxColumn137.DefaultCellStyle = DataGridViewCellStyle63
        Me.DataGridViewTextBoxColumn137.FillWeight = 88.0!
        Me.DataGridViewTextBoxColumn137.HeaderText = "平均時間"
        Me.DataGridViewTextBoxColumn137.Name = "DataGridViewTextBoxColumn137"
        Me.DataGridViewTextBoxColumn137.ReadOnly = True
        Me.DataGridViewTextBoxColumn137.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn137.Width = 88
        '
        'DataGridViewTextBoxColumn138
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle64.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.DataGridViewTextBoxColumn138.DefaultCellStyle = DataGridViewCellStyle64
        Me.DataGridViewTextBoxColumn138.FillWeight = 88.0!
        Me.DataGridViewTextBoxColumn138.HeaderText = "最短時間"
        Me.DataGridViewTextBoxColumn138.Name = "DataGridViewTextBoxColumn138"
        Me.DataGridViewTextBoxColumn138.ReadOnly = True
        Me.DataGridViewTextBoxColumn138.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn138.Width = 88
        '
        'DataGridViewTextBoxColumn139
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.DataGridViewTextBoxColumn139.DefaultCellStyle = DataGridViewCellStyle65
        Me.DataGridViewTextBoxColumn139.FillWeight = 88.0!
        Me.DataGridViewTextBoxColumn139.HeaderText = "最長時間"
        Me.DataGridViewTextBoxColumn139.Name = "DataGridViewTextBoxColumn139"
        Me.DataGridViewTextBoxColumn139.ReadOnly = True
        Me.DataGridViewTextBoxColumn139.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn139.Width = 88
        '
        'DataGridViewTextBoxColumn140
        '
        Me.DataGridViewTextBoxColumn140.FillWeight = 80.0!
        Me.DataGridViewTextBoxColumn140.HeaderText = "合計時間"
        Me.DataGridViewTextBoxColumn140.Name = "DataGridViewTextBoxColumn140"
        Me.DataGridViewTextBoxColumn140.ReadOnly = True
        Me.DataGridViewTextBoxColumn140.Width = 80
    End Sub
End Class
