' Shows one BiorhythmShapeEditor for each shape in a BiorhythmShapeList, stacked in panel1.
' Assigning BiorhythmShapes unhooks the previous list and disposes of its editors, then hooks
' ItemAdded on the new list and builds editors for the shapes it already holds. Shapes added to
' the list later get an editor through HandleItemAdded.
Imports System.ComponentModel
Imports SelvoTro.BiorhythmControls.Core.BiorhythmModel

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
Public Class FormAllBiorhythms
    Private biorhythmShapes1 As BiorhythmShapeList

    Public Property BiorhythmShapes() As BiorhythmShapeList
        Get
            Return biorhythmShapes1
        End Get
        Set(ByVal value As BiorhythmShapeList)
            ' Detach from the old list first, so its later additions no longer create editors
            ' here, and remove and dispose of its editors.
            If biorhythmShapes1 IsNot Nothing Then
                UnsubscribeFromEvents()
                ClearControls()
            End If

            biorhythmShapes1 = value

            If biorhythmShapes1 IsNot Nothing Then
                SubscribeToEvents()
                PopulateControls()
            Else
                ' With Nothing assigned, the panel ends up empty and no handler is attached.
                ClearControls()
            End If
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub SubscribeToEvents()
        AddHandler biorhythmShapes1.ItemAdded, AddressOf HandleItemAdded
    End Sub

    Private Sub UnsubscribeFromEvents()
        ' This has to run while biorhythmShapes1 still holds the old list, before the setter
        ' replaces it, or the handler stays attached to that list.
        RemoveHandler biorhythmShapes1.ItemAdded, AddressOf HandleItemAdded
    End Sub

    Private Sub PopulateControls()
        ' Layout is suspended while every editor is added, so the panel lays out once at
        ' ResumeLayout rather than once for each editor.
        panel1.SuspendLayout()

        For Each shape As BiorhythmShape In BiorhythmShapes
            AddBiorhythmShapeEditor(shape)
        Next

        panel1.ResumeLayout()
    End Sub

    Private Sub HandleItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        AddBiorhythmShapeEditor(e.NewItem)
    End Sub

    Private Sub AddBiorhythmShapeEditor(ByVal biorhythmShape As BiorhythmShape)
        ' BiorhythmShapeEditor
        Dim newBiorhythmShapeEditor As New BiorhythmShapeEditor With {
            .AutoSize = True,
            .AutoSizeMode = AutoSizeMode.GrowAndShrink,
            .BiorhythmShape = biorhythmShape,
            .Dock = DockStyle.Top,
            .Location = New Point(3, 16),
            .MinimumSize = New Size(420, 27),
            .Size = New Size(563, 27),
            .TabIndex = 10
        }

        panel1.Controls.Add(newBiorhythmShapeEditor)
    End Sub

    Private Sub ClearControls()
        ' The controls are copied to an array first, because disposing of a control removes it
        ' from panel1.Controls and would change the collection during the loop.
        For Each editor As Control In panel1.Controls.Cast(Of Control)().ToArray()
            editor.Dispose()
        Next
        panel1.Controls.Clear()
    End Sub
End Class
End Namespace
