Imports System.ComponentModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Partial Class MiscelaneousBox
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
            groupBoxMiscelaneous = New GroupBox()
            propertyGridOptions = New PropertyGrid()
            groupBoxMiscelaneous.SuspendLayout()
            SuspendLayout()

            groupBoxMiscelaneous.Controls.Add(propertyGridOptions)
            groupBoxMiscelaneous.Dock = DockStyle.Fill
            groupBoxMiscelaneous.Location = New System.Drawing.Point(0, 0)
            groupBoxMiscelaneous.Name = "groupBoxMiscelaneous"
            groupBoxMiscelaneous.Size = New System.Drawing.Size(257, 293)
            groupBoxMiscelaneous.TabIndex = 0
            groupBoxMiscelaneous.TabStop = False
            groupBoxMiscelaneous.Text = "Miscelaneous"

            propertyGridOptions.Dock = DockStyle.Fill
            propertyGridOptions.Location = New System.Drawing.Point(3, 16)
            propertyGridOptions.Name = "propertyGridOptions"
            propertyGridOptions.Size = New System.Drawing.Size(251, 274)
            propertyGridOptions.TabIndex = 0
            propertyGridOptions.ToolbarVisible = False

            AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
            AutoScaleMode = AutoScaleMode.Font
            Controls.Add(groupBoxMiscelaneous)
            Name = "MiscelaneousBox"
            Size = New System.Drawing.Size(257, 293)
            groupBoxMiscelaneous.ResumeLayout(False)
            ResumeLayout(False)
        End Sub

        #End Region

        Private groupBoxMiscelaneous As GroupBox
        Private propertyGridOptions As PropertyGrid
    End Class
End Namespace
