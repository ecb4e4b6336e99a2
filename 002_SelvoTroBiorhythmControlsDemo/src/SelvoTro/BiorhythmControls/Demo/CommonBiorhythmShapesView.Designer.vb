Imports System.ComponentModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Partial Class CommonBiorhythmShapesView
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
            flowLayoutPanelButtons = New FlowLayoutPanel()
            buttonSetBirthday = New Button()
            buttonPrimary = New Button()
            buttonSecondary = New Button()
            buttonExtra = New Button()
            buttonIChing = New Button()
            buttonShowAll = New Button()
            buttonHideAll = New Button()
            panelEditors = New Panel()
            flowLayoutPanelButtons.SuspendLayout()
            SuspendLayout()

            flowLayoutPanelButtons.AutoSize = True
            flowLayoutPanelButtons.AutoSizeMode = AutoSizeMode.GrowAndShrink
            flowLayoutPanelButtons.Controls.Add(buttonSetBirthday)
            flowLayoutPanelButtons.Controls.Add(buttonPrimary)
            flowLayoutPanelButtons.Controls.Add(buttonSecondary)
            flowLayoutPanelButtons.Controls.Add(buttonExtra)
            flowLayoutPanelButtons.Controls.Add(buttonIChing)
            flowLayoutPanelButtons.Controls.Add(buttonShowAll)
            flowLayoutPanelButtons.Controls.Add(buttonHideAll)
            flowLayoutPanelButtons.Dock = DockStyle.Top
            flowLayoutPanelButtons.Location = New System.Drawing.Point(0, 0)
            flowLayoutPanelButtons.Name = "flowLayoutPanelButtons"
            flowLayoutPanelButtons.Size = New System.Drawing.Size(640, 29)
            flowLayoutPanelButtons.TabIndex = 0

            buttonSetBirthday.AutoSize = True
            buttonSetBirthday.Name = "buttonSetBirthday"
            buttonSetBirthday.TabIndex = 0
            buttonSetBirthday.Text = "Birthday ..."
            buttonSetBirthday.UseVisualStyleBackColor = True
            AddHandler buttonSetBirthday.Click, AddressOf buttonSetBirthday_Click

            buttonPrimary.AutoSize = True
            buttonPrimary.Name = "buttonPrimary"
            buttonPrimary.TabIndex = 1
            buttonPrimary.Text = "Primary"
            buttonPrimary.UseVisualStyleBackColor = True
            AddHandler buttonPrimary.Click, AddressOf buttonPrimary_Click

            buttonSecondary.AutoSize = True
            buttonSecondary.Name = "buttonSecondary"
            buttonSecondary.TabIndex = 2
            buttonSecondary.Text = "Secondary"
            buttonSecondary.UseVisualStyleBackColor = True
            AddHandler buttonSecondary.Click, AddressOf buttonSecondary_Click

            buttonExtra.AutoSize = True
            buttonExtra.Name = "buttonExtra"
            buttonExtra.TabIndex = 3
            buttonExtra.Text = "Extra"
            buttonExtra.UseVisualStyleBackColor = True
            AddHandler buttonExtra.Click, AddressOf buttonExtra_Click

            buttonIChing.AutoSize = True
            buttonIChing.Name = "buttonIChing"
            buttonIChing.TabIndex = 4
            buttonIChing.Text = "I Ching"
            buttonIChing.UseVisualStyleBackColor = True
            AddHandler buttonIChing.Click, AddressOf buttonIChing_Click

            buttonShowAll.AutoSize = True
            buttonShowAll.Name = "buttonShowAll"
            buttonShowAll.TabIndex = 5
            buttonShowAll.Text = "Show All"
            buttonShowAll.UseVisualStyleBackColor = True
            AddHandler buttonShowAll.Click, AddressOf buttonShowAll_Click

            buttonHideAll.AutoSize = True
            buttonHideAll.Name = "buttonHideAll"
            buttonHideAll.TabIndex = 6
            buttonHideAll.Text = "Hide All"
            buttonHideAll.UseVisualStyleBackColor = True
            AddHandler buttonHideAll.Click, AddressOf buttonHideAll_Click

            panelEditors.AutoScroll = True
            panelEditors.Dock = DockStyle.Fill
            panelEditors.Location = New System.Drawing.Point(0, 29)
            panelEditors.Name = "panelEditors"
            panelEditors.Size = New System.Drawing.Size(640, 420)
            panelEditors.TabIndex = 1

            AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
            AutoScaleMode = AutoScaleMode.Font
            Controls.Add(panelEditors)
            Controls.Add(flowLayoutPanelButtons)
            Name = "CommonBiorhythmShapesView"
            Size = New System.Drawing.Size(640, 449)
            flowLayoutPanelButtons.ResumeLayout(False)
            flowLayoutPanelButtons.PerformLayout()
            ResumeLayout(False)
            PerformLayout()
        End Sub

        #End Region

        Private flowLayoutPanelButtons As FlowLayoutPanel
        Private buttonSetBirthday As Button
        Private buttonPrimary As Button
        Private buttonSecondary As Button
        Private buttonExtra As Button
        Private buttonIChing As Button
        Private buttonShowAll As Button
        Private buttonHideAll As Button
        Private panelEditors As Panel
    End Class
End Namespace
