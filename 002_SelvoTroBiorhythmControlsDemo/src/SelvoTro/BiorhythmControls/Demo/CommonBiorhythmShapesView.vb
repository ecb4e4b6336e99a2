Imports SelvoTro.BiorhythmControls.Core.BiorhythmModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    ''' <summary>
    ''' One set's tab: a birthday for the whole set, buttons that show or hide its groups, and an
    ''' editor for each of its shapes.
    ''' </summary>
    Public Partial Class CommonBiorhythmShapesView
        Inherits System.Windows.Forms.UserControl

        Private biorhythmShapes1 As CommonBiorhythmShapes

        Public Property BiorhythmShapes As CommonBiorhythmShapes
            Get
                Return biorhythmShapes1
            End Get
            Set
                biorhythmShapes1 = Value
                For Each editor As Control In panelEditors.Controls.Cast(Of Control)().ToArray()
                    editor.Dispose()
                Next
                panelEditors.Controls.Clear()
                If biorhythmShapes1 Is Nothing Then Return

                ' Editors dock to the top, so the last one added shows first; adding the shapes in
                ' reverse keeps the set's order from the top down.
                For Each shape As BiorhythmShape In biorhythmShapes1.GetAll().Reverse()
                    panelEditors.Controls.Add(New BiorhythmShapeEditor With {
                        .AutoSize = True,
                        .AutoSizeMode = AutoSizeMode.GrowAndShrink,
                        .BiorhythmShape = shape,
                        .Dock = DockStyle.Top
                    })
                Next
            End Set
        End Property

        Public Sub New()
            MyBase.New
            InitializeComponent()
        End Sub

        Private Sub buttonSetBirthday_Click(sender As Object, e As EventArgs)
            FormDateTimePicker.ShowBelow(buttonSetBirthday, Sub(birthday) biorhythmShapes1.SetBirthday(birthday))
        End Sub

        Private Sub buttonPrimary_Click(sender As Object, e As EventArgs)
            biorhythmShapes1.ShowPrimaryBiorhythms(True)
        End Sub

        Private Sub buttonSecondary_Click(sender As Object, e As EventArgs)
            biorhythmShapes1.ShowSecondaryBiorhythms(True)
        End Sub

        Private Sub buttonExtra_Click(sender As Object, e As EventArgs)
            biorhythmShapes1.ShowExtraBiorhythms(True)
        End Sub

        Private Sub buttonIChing_Click(sender As Object, e As EventArgs)
            biorhythmShapes1.ShowIChingBiorhythms(True)
        End Sub

        Private Sub buttonShowAll_Click(sender As Object, e As EventArgs)
            biorhythmShapes1.ShowAllBiorhythms()
        End Sub

        Private Sub buttonHideAll_Click(sender As Object, e As EventArgs)
            biorhythmShapes1.HideAllBiorhythms()
        End Sub
    End Class
End Namespace
