Imports SelvoTro.BiorhythmControls.Core
Imports SelvoTro.BiorhythmControls.Core.Biorhythms
Imports SelvoTro.BiorhythmControls.Core.BiorhythmModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    ''' <summary>
    ''' One row that edits one shape: visibility, biorhythm, colour, line width, line style and
    ''' birthday.
    ''' </summary>
    Public Partial Class BiorhythmShapeEditor
        Inherits System.Windows.Forms.UserControl

        Private biorhythmShape1 As BiorhythmShape

        Public Property BiorhythmShape As BiorhythmShape
            Get
                Return biorhythmShape1
            End Get
            Set
                If biorhythmShape1 IsNot Nothing Then UnsubscribeFromEvents
                biorhythmShape1 = Value
                If biorhythmShape1 IsNot Nothing Then
                    SubscribeToEvents
                    PopulateControls
                End If
            End Set
        End Property

        Public Sub New()
            MyBase.New
            InitializeComponent()
            comboBoxBiorhythm.Items.AddRange(FormCreateBiorhythmShape.CreateAllBiorhythmShapes().Select(Function(shape) shape.Biorhythm).ToArray())
            comboBoxLineStyle.Items.AddRange([Enum].GetValues(GetType(ChartLineStyle)).Cast(Of Object)().ToArray())
        End Sub

        ''' <summary>
        ''' The shape's own changes, made here, in another editor or by the set's buttons, show here.
        ''' </summary>
        Private Sub SubscribeToEvents
            AddHandler biorhythmShape1.ChartVisibilityChanged, AddressOf HandleShapeChanged
            AddHandler biorhythmShape1.BiorhythmChanged, AddressOf HandleShapeChanged
            AddHandler biorhythmShape1.ChartColorChanged, AddressOf HandleShapeChanged
            AddHandler biorhythmShape1.ChartLineWidthChanged, AddressOf HandleShapeChanged
            AddHandler biorhythmShape1.ChartLineStyleChanged, AddressOf HandleShapeChanged
            AddHandler biorhythmShape1.BirthdayChanged, AddressOf HandleShapeChanged
        End Sub

        Private Sub UnsubscribeFromEvents
            RemoveHandler biorhythmShape1.ChartVisibilityChanged, AddressOf HandleShapeChanged
            RemoveHandler biorhythmShape1.BiorhythmChanged, AddressOf HandleShapeChanged
            RemoveHandler biorhythmShape1.ChartColorChanged, AddressOf HandleShapeChanged
            RemoveHandler biorhythmShape1.ChartLineWidthChanged, AddressOf HandleShapeChanged
            RemoveHandler biorhythmShape1.ChartLineStyleChanged, AddressOf HandleShapeChanged
            RemoveHandler biorhythmShape1.BirthdayChanged, AddressOf HandleShapeChanged
        End Sub

        Private Sub HandleShapeChanged(sender As Object, e As EventArgs)
            PopulateControls
        End Sub

        ''' <summary>
        ''' Setting a control raises its change handler, which writes the same value back; the
        ''' shape raises no event for an unchanged value, so the round trip ends.
        ''' </summary>
        Private Sub PopulateControls
            checkBoxIsVisible.Text = biorhythmShape1.Name
            checkBoxIsVisible.Checked = biorhythmShape1.IsVisible
            comboBoxBiorhythm.SelectedItem = comboBoxBiorhythm.Items.Cast(Of IBiorhythm)().First(Function(biorhythm) biorhythm.Name = biorhythmShape1.Biorhythm.Name)
            buttonColor.BackColor = biorhythmShape1.Color
            numericUpDownLineWidth.Value = biorhythmShape1.LineWidth
            comboBoxLineStyle.SelectedItem = biorhythmShape1.LineStyle
            buttonBirthday.Text = biorhythmShape1.Birthday.ToShortDateString()
        End Sub

        Private Sub checkBoxIsVisible_CheckedChanged(sender As Object, e As EventArgs)
            biorhythmShape1.IsVisible = checkBoxIsVisible.Checked
        End Sub

        ''' <summary>
        ''' The list holds its own biorhythm objects, so the shape's one is replaced only when the
        ''' chosen biorhythm has another name.
        ''' </summary>
        Private Sub comboBoxBiorhythm_SelectedIndexChanged(sender As Object, e As EventArgs)
            Dim biorhythm As IBiorhythm = DirectCast(comboBoxBiorhythm.SelectedItem, IBiorhythm)
            If biorhythm.Name <> biorhythmShape1.Biorhythm.Name Then biorhythmShape1.Biorhythm = biorhythm
        End Sub

        Private Sub buttonColor_Click(sender As Object, e As EventArgs)
            colorDialog1.Color = biorhythmShape1.Color
            If colorDialog1.ShowDialog() = DialogResult.OK Then biorhythmShape1.Color = colorDialog1.Color
        End Sub

        Private Sub numericUpDownLineWidth_ValueChanged(sender As Object, e As EventArgs)
            biorhythmShape1.LineWidth = CInt(numericUpDownLineWidth.Value)
        End Sub

        Private Sub comboBoxLineStyle_SelectedIndexChanged(sender As Object, e As EventArgs)
            biorhythmShape1.LineStyle = DirectCast(comboBoxLineStyle.SelectedItem, ChartLineStyle)
        End Sub

        ''' <summary>
        ''' A picker closed without a chosen day leaves the birthday as it is.
        ''' </summary>
        Private Sub buttonBirthday_Click(sender As Object, e As EventArgs)
            FormDateTimePicker.ShowBelow(buttonBirthday, Sub(birthday) biorhythmShape1.Birthday = birthday)
        End Sub
    End Class
End Namespace
