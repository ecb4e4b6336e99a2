Imports System.ComponentModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Partial Class EventsTriggeredBox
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
            groupBox2 = New GroupBox()
            textBoxEvent = New TextBox()
            groupBox2.SuspendLayout()
            SuspendLayout()

            groupBox2.Controls.Add(textBoxEvent)
            groupBox2.Dock = DockStyle.Fill
            groupBox2.Location = New System.Drawing.Point(0, 0)
            groupBox2.Name = "groupBox2"
            groupBox2.Size = New System.Drawing.Size(255, 258)
            groupBox2.TabIndex = 18
            groupBox2.TabStop = False
            groupBox2.Text = "Events Triggered"

            textBoxEvent.AcceptsReturn = True
            textBoxEvent.AcceptsTab = True
            textBoxEvent.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
            textBoxEvent.Location = New System.Drawing.Point(6, 19)
            textBoxEvent.Multiline = True
            textBoxEvent.Name = "textBoxEvent"
            textBoxEvent.ReadOnly = True
            textBoxEvent.ScrollBars = ScrollBars.Both
            textBoxEvent.Size = New System.Drawing.Size(243, 233)
            textBoxEvent.TabIndex = 0

            AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
            AutoScaleMode = AutoScaleMode.Font
            Controls.Add(groupBox2)
            Name = "EventsTriggeredBox"
            Size = New System.Drawing.Size(255, 258)
            groupBox2.ResumeLayout(False)
            groupBox2.PerformLayout()
            ResumeLayout(False)

        End Sub

        #End Region

        Private groupBox2 As GroupBox
        Private textBoxEvent As TextBox
    End Class
End Namespace
