Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
Partial Class FormDemo
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing"></param>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private biorhythmView1 As Global.SelvoTro.BiorhythmControls.WinForms.BiorhythmView
    Private colorDialog1 As System.Windows.Forms.ColorDialog
    Private fontDialog1 As System.Windows.Forms.FontDialog
    Private buttonPrint As System.Windows.Forms.Button
    Private printDialog1 As System.Windows.Forms.PrintDialog
    Private printPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Private buttonPrintPreview As System.Windows.Forms.Button
    Private groupBoxPrint As System.Windows.Forms.GroupBox
    Private tableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private tabControl1 As System.Windows.Forms.TabControl
    Private tabPageIndividualBiorhythms As System.Windows.Forms.TabPage
    Private buttonAddBiorhythm As System.Windows.Forms.Button
    Private buttonCreateBiorhythmSet As System.Windows.Forms.Button
    Private flowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private buttonInfo As System.Windows.Forms.Button
    Private dateTimesBox1 As DateTimesBox
    Private eventsTriggeredBox1 As EventsTriggeredBox
    Private miscelaneousBox1 As MiscelaneousBox
    Private tableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private tableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Private tableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Private panelIndividualBiorhythms As System.Windows.Forms.Panel
    Private buttonAllBiorhythmShapes As System.Windows.Forms.Button
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private tableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Private buttonInfoAllBiorhythmShapes As System.Windows.Forms.Button

#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDemo))
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.fontDialog1 = New System.Windows.Forms.FontDialog()
        Me.buttonPrint = New System.Windows.Forms.Button()
        Me.printDialog1 = New System.Windows.Forms.PrintDialog()
        Me.printPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.buttonPrintPreview = New System.Windows.Forms.Button()
        Me.groupBoxPrint = New System.Windows.Forms.GroupBox()
        Me.tableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPageIndividualBiorhythms = New System.Windows.Forms.TabPage()
        Me.panelIndividualBiorhythms = New System.Windows.Forms.Panel()
        Me.buttonAllBiorhythmShapes = New System.Windows.Forms.Button()
        Me.biorhythmView1 = New Global.SelvoTro.BiorhythmControls.WinForms.BiorhythmView()
        Me.buttonAddBiorhythm = New System.Windows.Forms.Button()
        Me.buttonCreateBiorhythmSet = New System.Windows.Forms.Button()
        Me.flowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.buttonInfo = New System.Windows.Forms.Button()
        Me.tableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.tableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.tableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.buttonInfoAllBiorhythmShapes = New System.Windows.Forms.Button()
        Me.dateTimesBox1 = New DateTimesBox()
        Me.eventsTriggeredBox1 = New EventsTriggeredBox()
        Me.miscelaneousBox1 = New MiscelaneousBox()
        Me.groupBoxPrint.SuspendLayout()
        Me.tableLayoutPanel1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabPageIndividualBiorhythms.SuspendLayout()
        Me.flowLayoutPanel1.SuspendLayout()
        Me.tableLayoutPanel2.SuspendLayout()
        Me.tableLayoutPanel3.SuspendLayout()
        Me.tableLayoutPanel4.SuspendLayout()
        Me.tableLayoutPanel5.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'colorDialog1
        '
        '
        'fontDialog1
        '
        Me.fontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'buttonPrint
        '
        Me.buttonPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonPrint.Location = New System.Drawing.Point(128, 3)
        Me.buttonPrint.Name = "buttonPrint"
        Me.buttonPrint.Size = New System.Drawing.Size(120, 23)
        Me.buttonPrint.TabIndex = 18
        Me.buttonPrint.Text = "Print ..."
        Me.buttonPrint.UseVisualStyleBackColor = True
        AddHandler Me.buttonPrint.Click, New System.EventHandler(AddressOf Me.buttonPrint_Click)
        '
        'printDialog1
        '
        Me.printDialog1.UseEXDialog = True
        '
        'printPreviewDialog1
        '
        Me.printPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.printPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.printPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.printPreviewDialog1.Enabled = True
        Me.printPreviewDialog1.Name = "printPreviewDialog1"
        Me.printPreviewDialog1.Visible = False
        '
        'buttonPrintPreview
        '
        Me.buttonPrintPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonPrintPreview.Location = New System.Drawing.Point(3, 3)
        Me.buttonPrintPreview.Name = "buttonPrintPreview"
        Me.buttonPrintPreview.Size = New System.Drawing.Size(119, 23)
        Me.buttonPrintPreview.TabIndex = 19
        Me.buttonPrintPreview.Text = "Print Preview"
        Me.buttonPrintPreview.UseVisualStyleBackColor = True
        AddHandler Me.buttonPrintPreview.Click, New System.EventHandler(AddressOf Me.buttonPrintPreview_Click)
        '
        'groupBoxPrint
        '
        Me.groupBoxPrint.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.groupBoxPrint.Controls.Add(Me.tableLayoutPanel1)
        Me.groupBoxPrint.Location = New System.Drawing.Point(3, 463)
        Me.groupBoxPrint.Name = "groupBoxPrint"
        Me.groupBoxPrint.Size = New System.Drawing.Size(257, 48)
        Me.groupBoxPrint.TabIndex = 21
        Me.groupBoxPrint.TabStop = False
        Me.groupBoxPrint.Text = "Print"
        '
        'tableLayoutPanel1
        '
        Me.tableLayoutPanel1.ColumnCount = 2
        Me.tableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableLayoutPanel1.Controls.Add(Me.buttonPrint, 1, 0)
        Me.tableLayoutPanel1.Controls.Add(Me.buttonPrintPreview, 0, 0)
        Me.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.tableLayoutPanel1.Name = "tableLayoutPanel1"
        Me.tableLayoutPanel1.RowCount = 1
        Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableLayoutPanel1.Size = New System.Drawing.Size(251, 29)
        Me.tableLayoutPanel1.TabIndex = 20
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.tabControl1.Controls.Add(Me.tabPageIndividualBiorhythms)
        Me.tabControl1.Location = New System.Drawing.Point(0, 205)
        Me.tabControl1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(656, 481)
        Me.tabControl1.TabIndex = 22
        '
        'tabPageIndividualBiorhythms
        '
        Me.tabPageIndividualBiorhythms.AutoScroll = True
        Me.tabPageIndividualBiorhythms.Controls.Add(Me.panelIndividualBiorhythms)
        Me.tabPageIndividualBiorhythms.Location = New System.Drawing.Point(4, 22)
        Me.tabPageIndividualBiorhythms.Name = "tabPageIndividualBiorhythms"
        Me.tabPageIndividualBiorhythms.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageIndividualBiorhythms.Size = New System.Drawing.Size(648, 455)
        Me.tabPageIndividualBiorhythms.TabIndex = 1
        Me.tabPageIndividualBiorhythms.Text = "Individual Biorhythms"
        Me.tabPageIndividualBiorhythms.UseVisualStyleBackColor = True
        '
        'panelIndividualBiorhythms
        '
        Me.panelIndividualBiorhythms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelIndividualBiorhythms.Location = New System.Drawing.Point(3, 3)
        Me.panelIndividualBiorhythms.Name = "panelIndividualBiorhythms"
        Me.panelIndividualBiorhythms.Size = New System.Drawing.Size(642, 449)
        Me.panelIndividualBiorhythms.TabIndex = 0
        '
        'buttonAllBiorhythmShapes
        '
        Me.buttonAllBiorhythmShapes.Anchor = (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.buttonAllBiorhythmShapes.Location = New System.Drawing.Point(32, 3)
        Me.buttonAllBiorhythmShapes.Name = "buttonAllBiorhythmShapes"
        Me.buttonAllBiorhythmShapes.Size = New System.Drawing.Size(216, 23)
        Me.buttonAllBiorhythmShapes.TabIndex = 0
        Me.buttonAllBiorhythmShapes.Text = "Show"
        Me.buttonAllBiorhythmShapes.UseVisualStyleBackColor = True
        AddHandler Me.buttonAllBiorhythmShapes.Click, New System.EventHandler(AddressOf Me.buttonAllBiorhythmShapes_Click)
        '
        'biorhythmView1
        '
        Me.biorhythmView1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.biorhythmView1.AreWeekDaysVisible = True
        Me.biorhythmView1.BackColor = System.Drawing.Color.White
        Me.biorhythmView1.BorderColor = System.Drawing.Color.LightGray
        Me.biorhythmView1.Cursor = System.Windows.Forms.Cursors.NoMoveHoriz
        Me.biorhythmView1.DayNumbersPosition = Global.SelvoTro.BiorhythmControls.Core.DayLabelPosition.None
        Me.biorhythmView1.FirstDay = New System.DateTime(2007, 10, 1, 0, 0, 0, 0)
        Me.biorhythmView1.ForeColor = System.Drawing.Color.DimGray
        Me.biorhythmView1.IsDoubleBuffered = True
        Me.biorhythmView1.LastDay = New System.DateTime(2007, 10, 30, 0, 0, 0, 0)
        Me.biorhythmView1.Location = New System.Drawing.Point(0, 0)
        Me.biorhythmView1.Margin = New System.Windows.Forms.Padding(0)
        Me.biorhythmView1.Name = "biorhythmView1"
        Me.biorhythmView1.Size = New System.Drawing.Size(650, 200)
        Me.biorhythmView1.SundaysFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.biorhythmView1.TabIndex = 6
        Me.biorhythmView1.Text = "biorythmView1"
        Me.biorhythmView1.WeekDaysPosition = Global.SelvoTro.BiorhythmControls.Core.DayLabelPosition.Footer
        Me.biorhythmView1.XDay = New System.DateTime(2007, 10, 9, 0, 0, 0, 0)
        Me.biorhythmView1.XDayIndex = 8
        '
        'buttonAddBiorhythm
        '
        Me.buttonAddBiorhythm.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.buttonAddBiorhythm.AutoSize = True
        Me.buttonAddBiorhythm.Location = New System.Drawing.Point(32, 3)
        Me.buttonAddBiorhythm.Name = "buttonAddBiorhythm"
        Me.buttonAddBiorhythm.Size = New System.Drawing.Size(85, 23)
        Me.buttonAddBiorhythm.TabIndex = 23
        Me.buttonAddBiorhythm.Text = "Add Biorhythm"
        Me.buttonAddBiorhythm.UseVisualStyleBackColor = True
        AddHandler Me.buttonAddBiorhythm.Click, New System.EventHandler(AddressOf Me.buttonAddBiorhythm_Click)
        '
        'buttonCreateBiorhythmSet
        '
        Me.buttonCreateBiorhythmSet.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.buttonCreateBiorhythmSet.AutoSize = True
        Me.buttonCreateBiorhythmSet.Location = New System.Drawing.Point(123, 3)
        Me.buttonCreateBiorhythmSet.Name = "buttonCreateBiorhythmSet"
        Me.buttonCreateBiorhythmSet.Size = New System.Drawing.Size(75, 23)
        Me.buttonCreateBiorhythmSet.TabIndex = 23
        Me.buttonCreateBiorhythmSet.Text = "Create Set"
        Me.buttonCreateBiorhythmSet.UseVisualStyleBackColor = True
        AddHandler Me.buttonCreateBiorhythmSet.Click, New System.EventHandler(AddressOf Me.buttonCreateBiorhythmSet_Click)
        '
        'flowLayoutPanel1
        '
        Me.flowLayoutPanel1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.flowLayoutPanel1.AutoSize = True
        Me.flowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flowLayoutPanel1.Controls.Add(Me.buttonInfo)
        Me.flowLayoutPanel1.Controls.Add(Me.buttonAddBiorhythm)
        Me.flowLayoutPanel1.Controls.Add(Me.buttonCreateBiorhythmSet)
        Me.flowLayoutPanel1.Location = New System.Drawing.Point(0, 691)
        Me.flowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.flowLayoutPanel1.Name = "flowLayoutPanel1"
        Me.flowLayoutPanel1.Size = New System.Drawing.Size(656, 29)
        Me.flowLayoutPanel1.TabIndex = 24
        Me.flowLayoutPanel1.WrapContents = False
        '
        'buttonInfo
        '
        Me.buttonInfo.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.buttonInfo.AutoSize = True
        Me.buttonInfo.Location = New System.Drawing.Point(3, 3)
        Me.buttonInfo.Name = "buttonInfo"
        Me.buttonInfo.Size = New System.Drawing.Size(23, 23)
        Me.buttonInfo.TabIndex = 24
        Me.buttonInfo.Text = "?"
        Me.buttonInfo.UseVisualStyleBackColor = True
        AddHandler Me.buttonInfo.Click, New System.EventHandler(AddressOf Me.buttonInfo_Click)
        '
        'tableLayoutPanel2
        '
        Me.tableLayoutPanel2.ColumnCount = 2
        Me.tableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanel2.Controls.Add(Me.tableLayoutPanel3, 0, 0)
        Me.tableLayoutPanel2.Controls.Add(Me.tableLayoutPanel4, 1, 0)
        Me.tableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableLayoutPanel2.Location = New System.Drawing.Point(8, 8)
        Me.tableLayoutPanel2.Name = "tableLayoutPanel2"
        Me.tableLayoutPanel2.RowCount = 1
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanel2.Size = New System.Drawing.Size(925, 726)
        Me.tableLayoutPanel2.TabIndex = 0
        '
        'tableLayoutPanel3
        '
        Me.tableLayoutPanel3.ColumnCount = 1
        Me.tableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 656.0!))
        Me.tableLayoutPanel3.Controls.Add(Me.flowLayoutPanel1, 0, 2)
        Me.tableLayoutPanel3.Controls.Add(Me.biorhythmView1, 0, 0)
        Me.tableLayoutPanel3.Controls.Add(Me.tabControl1, 0, 1)
        Me.tableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.tableLayoutPanel3.Name = "tableLayoutPanel3"
        Me.tableLayoutPanel3.RowCount = 3
        Me.tableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanel3.Size = New System.Drawing.Size(650, 720)
        Me.tableLayoutPanel3.TabIndex = 0
        '
        'tableLayoutPanel4
        '
        Me.tableLayoutPanel4.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.tableLayoutPanel4.ColumnCount = 1
        Me.tableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanel4.Controls.Add(Me.dateTimesBox1, 0, 0)
        Me.tableLayoutPanel4.Controls.Add(Me.eventsTriggeredBox1, 0, 4)
        Me.tableLayoutPanel4.Controls.Add(Me.miscelaneousBox1, 0, 2)
        Me.tableLayoutPanel4.Controls.Add(Me.groupBoxPrint, 0, 3)
        Me.tableLayoutPanel4.Controls.Add(Me.groupBox1, 0, 1)
        Me.tableLayoutPanel4.Location = New System.Drawing.Point(659, 3)
        Me.tableLayoutPanel4.Name = "tableLayoutPanel4"
        Me.tableLayoutPanel4.RowCount = 5
        Me.tableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanel4.Size = New System.Drawing.Size(263, 720)
        Me.tableLayoutPanel4.TabIndex = 1
        '
        'tableLayoutPanel5
        '
        Me.tableLayoutPanel5.AutoSize = True
        Me.tableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tableLayoutPanel5.ColumnCount = 2
        Me.tableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanel5.Controls.Add(Me.buttonAllBiorhythmShapes, 1, 0)
        Me.tableLayoutPanel5.Controls.Add(Me.buttonInfoAllBiorhythmShapes, 0, 0)
        Me.tableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableLayoutPanel5.Location = New System.Drawing.Point(3, 16)
        Me.tableLayoutPanel5.Name = "tableLayoutPanel5"
        Me.tableLayoutPanel5.RowCount = 1
        Me.tableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanel5.Size = New System.Drawing.Size(251, 29)
        Me.tableLayoutPanel5.TabIndex = 28
        '
        'groupBox1
        '
        Me.groupBox1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.groupBox1.Controls.Add(Me.tableLayoutPanel5)
        Me.groupBox1.Location = New System.Drawing.Point(3, 110)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(257, 48)
        Me.groupBox1.TabIndex = 28
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "All the biorhythm shapes"
        '
        'buttonInfoAllBiorhythmShapes
        '
        Me.buttonInfoAllBiorhythmShapes.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.buttonInfoAllBiorhythmShapes.Location = New System.Drawing.Point(3, 3)
        Me.buttonInfoAllBiorhythmShapes.Name = "buttonInfoAllBiorhythmShapes"
        Me.buttonInfoAllBiorhythmShapes.Size = New System.Drawing.Size(23, 23)
        Me.buttonInfoAllBiorhythmShapes.TabIndex = 0
        Me.buttonInfoAllBiorhythmShapes.Text = "?"
        Me.buttonInfoAllBiorhythmShapes.UseVisualStyleBackColor = True
        AddHandler Me.buttonInfoAllBiorhythmShapes.Click, New System.EventHandler(AddressOf Me.buttonInfoAllBiorhythmShapes_Click)
        '
        'dateTimesBox1
        '
        Me.dateTimesBox1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.dateTimesBox1.BiorhythmView = Nothing
        Me.dateTimesBox1.Location = New System.Drawing.Point(3, 3)
        Me.dateTimesBox1.Name = "dateTimesBox1"
        Me.dateTimesBox1.Size = New System.Drawing.Size(257, 101)
        Me.dateTimesBox1.TabIndex = 25
        '
        'eventsTriggeredBox1
        '
        Me.eventsTriggeredBox1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.eventsTriggeredBox1.BiorhythmView = Nothing
        Me.eventsTriggeredBox1.Location = New System.Drawing.Point(3, 517)
        Me.eventsTriggeredBox1.Name = "eventsTriggeredBox1"
        Me.eventsTriggeredBox1.Size = New System.Drawing.Size(257, 200)
        Me.eventsTriggeredBox1.TabIndex = 26
        '
        'miscelaneousBox1
        '
        Me.miscelaneousBox1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.miscelaneousBox1.BiorhythmView = Nothing
        Me.miscelaneousBox1.Location = New System.Drawing.Point(3, 164)
        Me.miscelaneousBox1.Name = "miscelaneousBox1"
        Me.miscelaneousBox1.Size = New System.Drawing.Size(257, 293)
        Me.miscelaneousBox1.TabIndex = 27
        '
        'FormDemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(941, 742)
        Me.Controls.Add(Me.tableLayoutPanel2)
        Me.MinimumSize = New System.Drawing.Size(957, 636)
        Me.Name = "FormDemo"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Biorhythm Demo"
        AddHandler Me.Shown, New System.EventHandler(AddressOf Me.FormDemo_Shown)
        Me.groupBoxPrint.ResumeLayout(False)
        Me.tableLayoutPanel1.ResumeLayout(False)
        Me.tabControl1.ResumeLayout(False)
        Me.tabPageIndividualBiorhythms.ResumeLayout(False)
        Me.flowLayoutPanel1.ResumeLayout(False)
        Me.flowLayoutPanel1.PerformLayout()
        Me.tableLayoutPanel2.ResumeLayout(False)
        Me.tableLayoutPanel3.ResumeLayout(False)
        Me.tableLayoutPanel3.PerformLayout()
        Me.tableLayoutPanel4.ResumeLayout(False)
        Me.tableLayoutPanel5.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
End Namespace
