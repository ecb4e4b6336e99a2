Imports SelvoTro.BiorhythmControls.Core.BiorhythmModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
''' <summary>
''' The dialog behind "Add Biorhythm": one of the 13 ready shapes and a birthday.
''' </summary>
Public Class FormCreateBiorhythmShape

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The list opens with the first shape chosen and its birthday in the picker.
        listBoxBiorhythms.Items.AddRange(CreateAllBiorhythmShapes().ToArray())
        listBoxBiorhythms.SelectedIndex = 0
        dateTimePickerBirthday.Value = DirectCast(listBoxBiorhythms.SelectedItem, BiorhythmShape).Birthday
    End Sub

    ''' <summary>
    ''' New visible shapes of the 13 biorhythms, in the order CommonBiorhythmShapes groups them.
    ''' </summary>
    Friend Shared Function CreateAllBiorhythmShapes() As IEnumerable(Of BiorhythmShape)
        Return CommonBiorhythmShapes.CreatePrimaryBiorhythmShapes() _
            .Concat(CommonBiorhythmShapes.CreateSecondaryBiorhythmShapes()) _
            .Concat(CommonBiorhythmShapes.CreateExtraBiorhythmShapes()) _
            .Concat(CommonBiorhythmShapes.CreateIChingBiorhythmShapes())
    End Function

    Public Function GetBiorhythmShape() As BiorhythmShape
        Dim shape As BiorhythmShape = DirectCast(listBoxBiorhythms.SelectedItem, BiorhythmShape)
        shape.Birthday = dateTimePickerBirthday.Value.Date
        Return shape
    End Function
End Class
End Namespace
