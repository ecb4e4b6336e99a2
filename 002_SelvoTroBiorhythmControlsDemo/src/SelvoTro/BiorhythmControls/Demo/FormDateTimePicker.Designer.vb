Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
Partial Class FormDateTimePicker
    Inherits System.Windows.Forms.Form

    ' Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.monthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.SuspendLayout()
        '
        'monthCalendar1
        '
        Me.monthCalendar1.Location = New System.Drawing.Point(-1, -1)
        Me.monthCalendar1.Margin = New System.Windows.Forms.Padding(4)
        Me.monthCalendar1.MaxSelectionCount = 1
        Me.monthCalendar1.Name = "monthCalendar1"
        Me.monthCalendar1.TabIndex = 1
        AddHandler Me.monthCalendar1.DateSelected, AddressOf Me.monthCalendar1_DateSelected
        '
        'FormDateTimePicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(169, 160)
        Me.Controls.Add(Me.monthCalendar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormDateTimePicker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Birthday Picker"
        AddHandler Me.Deactivate, AddressOf Me.FormDateTimePicker_Deactivate
        Me.ResumeLayout(False)

    End Sub

    Private monthCalendar1 As System.Windows.Forms.MonthCalendar
End Class
End Namespace
