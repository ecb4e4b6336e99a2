Imports System.ComponentModel
Imports SelvoTro.BiorhythmControls.WinForms

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Partial Class DateTimesBox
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
            groupBoxDateTimes = New GroupBox()
            tableLayoutPanel2 = New TableLayoutPanel()
            label11 = New Label()
            dateTimePickerXDay = New DateTimePicker()
            label10 = New Label()
            dateTimePickerFirstDay = New DateTimePicker()
            dateTimePickerLastDay = New DateTimePicker()
            label9 = New Label()
            groupBoxDateTimes.SuspendLayout()
            tableLayoutPanel2.SuspendLayout()
            SuspendLayout()

            groupBoxDateTimes.Controls.Add(tableLayoutPanel2)
            groupBoxDateTimes.Dock = DockStyle.Fill
            groupBoxDateTimes.Location = New System.Drawing.Point(0, 0)
            groupBoxDateTimes.Name = "groupBoxDateTimes"
            groupBoxDateTimes.Size = New System.Drawing.Size(255, 101)
            groupBoxDateTimes.TabIndex = 17
            groupBoxDateTimes.TabStop = False
            groupBoxDateTimes.Text = "DateTimes"

            tableLayoutPanel2.AutoSize = True
            tableLayoutPanel2.AutoSizeMode = AutoSizeMode.GrowAndShrink
            tableLayoutPanel2.ColumnCount = 2
            tableLayoutPanel2.ColumnStyles.Add(New ColumnStyle())
            tableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
            tableLayoutPanel2.Controls.Add(label11, 0, 2)
            tableLayoutPanel2.Controls.Add(dateTimePickerXDay, 1, 1)
            tableLayoutPanel2.Controls.Add(label10, 0, 0)
            tableLayoutPanel2.Controls.Add(dateTimePickerFirstDay, 1, 0)
            tableLayoutPanel2.Controls.Add(dateTimePickerLastDay, 1, 2)
            tableLayoutPanel2.Controls.Add(label9, 0, 1)
            tableLayoutPanel2.Dock = DockStyle.Top
            tableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
            tableLayoutPanel2.Name = "tableLayoutPanel2"
            tableLayoutPanel2.RowCount = 3
            tableLayoutPanel2.RowStyles.Add(New RowStyle())
            tableLayoutPanel2.RowStyles.Add(New RowStyle())
            tableLayoutPanel2.RowStyles.Add(New RowStyle())
            tableLayoutPanel2.Size = New System.Drawing.Size(249, 78)
            tableLayoutPanel2.TabIndex = 4

            label11.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            label11.AutoSize = True
            label11.Location = New System.Drawing.Point(3, 58)
            label11.Name = "label11"
            label11.Size = New System.Drawing.Size(55, 13)
            label11.TabIndex = 3
            label11.Text = "Last Day:"

            dateTimePickerXDay.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            dateTimePickerXDay.Location = New System.Drawing.Point(64, 29)
            dateTimePickerXDay.Name = "dateTimePickerXDay"
            dateTimePickerXDay.Size = New System.Drawing.Size(182, 20)
            dateTimePickerXDay.TabIndex = 0
            AddHandler dateTimePickerXDay.ValueChanged, AddressOf dateTimePickerXDay_ValueChanged

            label10.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            label10.AutoSize = True
            label10.Location = New System.Drawing.Point(3, 6)
            label10.MinimumSize = New System.Drawing.Size(55, 0)
            label10.Name = "label10"
            label10.Size = New System.Drawing.Size(55, 13)
            label10.TabIndex = 3
            label10.Text = "First Day:"

            dateTimePickerFirstDay.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            dateTimePickerFirstDay.Location = New System.Drawing.Point(64, 3)
            dateTimePickerFirstDay.Name = "dateTimePickerFirstDay"
            dateTimePickerFirstDay.Size = New System.Drawing.Size(182, 20)
            dateTimePickerFirstDay.TabIndex = 0
            AddHandler dateTimePickerFirstDay.ValueChanged, AddressOf dateTimePickerFirstDay_ValueChanged

            dateTimePickerLastDay.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            dateTimePickerLastDay.Location = New System.Drawing.Point(64, 55)
            dateTimePickerLastDay.Name = "dateTimePickerLastDay"
            dateTimePickerLastDay.Size = New System.Drawing.Size(182, 20)
            dateTimePickerLastDay.TabIndex = 0
            AddHandler dateTimePickerLastDay.ValueChanged, AddressOf dateTimePickerLastDay_ValueChanged

            label9.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            label9.AutoSize = True
            label9.Location = New System.Drawing.Point(3, 32)
            label9.MinimumSize = New System.Drawing.Size(55, 0)
            label9.Name = "label9"
            label9.Size = New System.Drawing.Size(55, 13)
            label9.TabIndex = 3
            label9.Text = "X Day:"

            AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
            AutoScaleMode = AutoScaleMode.Font
            Controls.Add(groupBoxDateTimes)
            Name = "DateTimesBox"
            Size = New System.Drawing.Size(255, 101)
            groupBoxDateTimes.ResumeLayout(False)
            groupBoxDateTimes.PerformLayout()
            tableLayoutPanel2.ResumeLayout(False)
            tableLayoutPanel2.PerformLayout()
            ResumeLayout(False)
        End Sub

        #End Region

        Private groupBoxDateTimes As GroupBox
        Private tableLayoutPanel2 As TableLayoutPanel
        Private label11 As Label
        Private dateTimePickerXDay As DateTimePicker
        Private label10 As Label
        Private dateTimePickerFirstDay As DateTimePicker
        Private dateTimePickerLastDay As DateTimePicker
        Private label9 As Label
    End Class
End Namespace
