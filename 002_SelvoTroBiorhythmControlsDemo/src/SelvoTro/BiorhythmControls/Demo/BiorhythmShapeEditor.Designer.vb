Imports System.ComponentModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Partial Class BiorhythmShapeEditor
        Inherits System.Windows.Forms.UserControl

        #Region "Components"

        Private components As IContainer = Nothing

        #End Region

        #Region "Disposing"

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        #End Region

        #Region "Initialize Component"

        Private Sub InitializeComponent()
            flowLayoutPanel1 = New FlowLayoutPanel()
            checkBoxIsVisible = New CheckBox()
            comboBoxBiorhythm = New ComboBox()
            buttonColor = New Button()
            numericUpDownLineWidth = New NumericUpDown()
            comboBoxLineStyle = New ComboBox()
            buttonBirthday = New Button()
            colorDialog1 = New ColorDialog()
            flowLayoutPanel1.SuspendLayout()
            CType(numericUpDownLineWidth, ISupportInitialize).BeginInit()
            SuspendLayout()

            flowLayoutPanel1.AutoSize = True
            flowLayoutPanel1.AutoSizeMode = AutoSizeMode.GrowAndShrink
            flowLayoutPanel1.Controls.Add(checkBoxIsVisible)
            flowLayoutPanel1.Controls.Add(comboBoxBiorhythm)
            flowLayoutPanel1.Controls.Add(buttonColor)
            flowLayoutPanel1.Controls.Add(numericUpDownLineWidth)
            flowLayoutPanel1.Controls.Add(comboBoxLineStyle)
            flowLayoutPanel1.Controls.Add(buttonBirthday)
            flowLayoutPanel1.Dock = DockStyle.Fill
            flowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
            flowLayoutPanel1.Name = "flowLayoutPanel1"
            flowLayoutPanel1.Size = New System.Drawing.Size(520, 27)
            flowLayoutPanel1.TabIndex = 0
            flowLayoutPanel1.WrapContents = False

            checkBoxIsVisible.Anchor = AnchorStyles.Left
            checkBoxIsVisible.Name = "checkBoxIsVisible"
            checkBoxIsVisible.Size = New System.Drawing.Size(110, 21)
            checkBoxIsVisible.TabIndex = 0
            AddHandler checkBoxIsVisible.CheckedChanged, AddressOf checkBoxIsVisible_CheckedChanged

            comboBoxBiorhythm.DisplayMember = "Name"
            comboBoxBiorhythm.DropDownStyle = ComboBoxStyle.DropDownList
            comboBoxBiorhythm.Name = "comboBoxBiorhythm"
            comboBoxBiorhythm.Size = New System.Drawing.Size(110, 21)
            comboBoxBiorhythm.TabIndex = 1
            AddHandler comboBoxBiorhythm.SelectedIndexChanged, AddressOf comboBoxBiorhythm_SelectedIndexChanged

            buttonColor.Name = "buttonColor"
            buttonColor.Size = New System.Drawing.Size(23, 21)
            buttonColor.TabIndex = 2
            buttonColor.UseVisualStyleBackColor = False
            AddHandler buttonColor.Click, AddressOf buttonColor_Click

            numericUpDownLineWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
            numericUpDownLineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            numericUpDownLineWidth.Name = "numericUpDownLineWidth"
            numericUpDownLineWidth.Size = New System.Drawing.Size(40, 20)
            numericUpDownLineWidth.TabIndex = 3
            numericUpDownLineWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
            AddHandler numericUpDownLineWidth.ValueChanged, AddressOf numericUpDownLineWidth_ValueChanged

            comboBoxLineStyle.DropDownStyle = ComboBoxStyle.DropDownList
            comboBoxLineStyle.Name = "comboBoxLineStyle"
            comboBoxLineStyle.Size = New System.Drawing.Size(90, 21)
            comboBoxLineStyle.TabIndex = 4
            AddHandler comboBoxLineStyle.SelectedIndexChanged, AddressOf comboBoxLineStyle_SelectedIndexChanged

            buttonBirthday.Name = "buttonBirthday"
            buttonBirthday.Size = New System.Drawing.Size(80, 21)
            buttonBirthday.TabIndex = 5
            buttonBirthday.UseVisualStyleBackColor = True
            AddHandler buttonBirthday.Click, AddressOf buttonBirthday_Click

            AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
            AutoScaleMode = AutoScaleMode.Font
            Controls.Add(flowLayoutPanel1)
            MinimumSize = New System.Drawing.Size(420, 27)
            Name = "BiorhythmShapeEditor"
            Size = New System.Drawing.Size(520, 27)
            flowLayoutPanel1.ResumeLayout(False)
            CType(numericUpDownLineWidth, ISupportInitialize).EndInit()
            ResumeLayout(False)
            PerformLayout()
        End Sub

        #End Region

        Private flowLayoutPanel1 As FlowLayoutPanel
        Private checkBoxIsVisible As CheckBox
        Private comboBoxBiorhythm As ComboBox
        Private buttonColor As Button
        Private numericUpDownLineWidth As NumericUpDown
        Private comboBoxLineStyle As ComboBox
        Private buttonBirthday As Button
        Private colorDialog1 As ColorDialog
    End Class
End Namespace
