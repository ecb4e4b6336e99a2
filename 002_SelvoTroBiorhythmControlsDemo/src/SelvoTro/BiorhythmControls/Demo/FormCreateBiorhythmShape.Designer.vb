Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
Partial Class FormCreateBiorhythmShape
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
        Me.labelBiorhythm = New System.Windows.Forms.Label()
        Me.listBoxBiorhythms = New System.Windows.Forms.ListBox()
        Me.labelBirthday = New System.Windows.Forms.Label()
        Me.dateTimePickerBirthday = New System.Windows.Forms.DateTimePicker()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labelBiorhythm
        '
        Me.labelBiorhythm.AutoSize = True
        Me.labelBiorhythm.Location = New System.Drawing.Point(12, 9)
        Me.labelBiorhythm.Name = "labelBiorhythm"
        Me.labelBiorhythm.Size = New System.Drawing.Size(57, 13)
        Me.labelBiorhythm.TabIndex = 0
        Me.labelBiorhythm.Text = "Biorhythm:"
        '
        'listBoxBiorhythms
        '
        Me.listBoxBiorhythms.DisplayMember = "Name"
        Me.listBoxBiorhythms.Location = New System.Drawing.Point(12, 25)
        Me.listBoxBiorhythms.Name = "listBoxBiorhythms"
        Me.listBoxBiorhythms.Size = New System.Drawing.Size(200, 173)
        Me.listBoxBiorhythms.TabIndex = 1
        '
        'labelBirthday
        '
        Me.labelBirthday.AutoSize = True
        Me.labelBirthday.Location = New System.Drawing.Point(12, 207)
        Me.labelBirthday.Name = "labelBirthday"
        Me.labelBirthday.Size = New System.Drawing.Size(48, 13)
        Me.labelBirthday.TabIndex = 2
        Me.labelBirthday.Text = "Birthday:"
        '
        'dateTimePickerBirthday
        '
        Me.dateTimePickerBirthday.Location = New System.Drawing.Point(12, 223)
        Me.dateTimePickerBirthday.Name = "dateTimePickerBirthday"
        Me.dateTimePickerBirthday.Size = New System.Drawing.Size(200, 20)
        Me.dateTimePickerBirthday.TabIndex = 3
        '
        'buttonOK
        '
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(56, 254)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 4
        Me.buttonOK.Text = "OK"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'buttonCancel
        '
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(137, 254)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.buttonCancel.TabIndex = 5
        Me.buttonCancel.Text = "Cancel"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'FormCreateBiorhythmShape
        '
        Me.AcceptButton = Me.buttonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.buttonCancel
        Me.ClientSize = New System.Drawing.Size(224, 289)
        Me.Controls.Add(Me.labelBiorhythm)
        Me.Controls.Add(Me.listBoxBiorhythms)
        Me.Controls.Add(Me.labelBirthday)
        Me.Controls.Add(Me.dateTimePickerBirthday)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.buttonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCreateBiorhythmShape"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Biorhythm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private labelBiorhythm As System.Windows.Forms.Label
    Private listBoxBiorhythms As System.Windows.Forms.ListBox
    Private labelBirthday As System.Windows.Forms.Label
    Private dateTimePickerBirthday As System.Windows.Forms.DateTimePicker
    Private buttonOK As System.Windows.Forms.Button
    Private buttonCancel As System.Windows.Forms.Button
End Class
End Namespace
