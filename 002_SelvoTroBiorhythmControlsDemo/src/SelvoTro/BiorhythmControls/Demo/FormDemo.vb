' Main window of a demo that drives one shared biorhythm view. The constructor points the date,
' events and miscellaneous boxes at biorhythmView1. Each shape made here is appended to that
' view's BiorhythmShapes, whether it comes singly from a dialog or as a set of common shapes. A
' single shape also gets an editor stacked in a panel, while each set gets a new tab page. Print
' and print preview share one PrintPage handler that paints the same view, and the all-shapes
' window is reused while it is still undisposed.
Imports System.Drawing.Printing
Imports System.Reflection
Imports SelvoTro.BiorhythmControls.Core.BiorhythmModel
Imports SelvoTro.BiorhythmControls.WinForms

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Public Class FormDemo
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Numbers the tabs of new sets; it starts at 0, and the Shown handler creates the first
        ''' set.
        ''' </summary>
        Private biorhythmSetCount As Integer
        ''' <summary>
        ''' Birthday given to every new set; nothing in this form changes it.
        ''' </summary>
        Private lastBirthDay As DateTime = New DateTime(1980, 6, 13)
        ''' <summary>
        ''' Kept so that a second click brings the existing window forward instead of opening
        ''' another one.
        ''' </summary>
        Private allBiorhythmsForm As FormAllBiorhythms

        Public Sub New()
            InitializeComponent()
            tabControl1.SelectedIndex = 1
            biorhythmView1.XDay = DateTime.Now
            dateTimesBox1.BiorhythmView = biorhythmView1
            eventsTriggeredBox1.BiorhythmView = biorhythmView1
            miscelaneousBox1.BiorhythmView = biorhythmView1
        End Sub

        Private Sub buttonAddBiorhythm_Click(sender As Object, e As EventArgs)
            CreateBiorhythm()
        End Sub

        Private Sub buttonCreateBiorhythmSet_Click(sender As Object, e As EventArgs)
            CreateBiorhythmSet()
        End Sub

        Private Sub CreateBiorhythm()
            tabControl1.SelectTab(Me.tabPageIndividualBiorhythms)

            Dim shape As BiorhythmShape = CreateBiorhythmShape()
            ' A cancelled dialog yields Nothing, and then neither the view nor the panel changes.
            If shape Is Nothing Then Return

            biorhythmView1.BiorhythmShapes.Add(shape)
            ' The editor gets the same shape instance that was just added to the view.
            Dim editor As BiorhythmShapeEditor = CreateBiorhythmShapeEditor(shape)
            panelIndividualBiorhythms.Controls.Add(editor)
            panelIndividualBiorhythms.PerformLayout()
        End Sub

        Private Function CreateBiorhythmShape() As BiorhythmShape
            Using createForm As FormCreateBiorhythmShape = New FormCreateBiorhythmShape()
                Dim result As DialogResult = createForm.ShowDialog()

                ' Any result other than OK returns Nothing, and leaving the Using block disposes
                ' the dialog only after GetBiorhythmShape has read it.
                If result <> System.Windows.Forms.DialogResult.OK Then Return Nothing

                Return createForm.GetBiorhythmShape()
            End Using
        End Function

        Private Function CreateBiorhythmShapeEditor(shape As BiorhythmShape) As BiorhythmShapeEditor
            Dim editor As BiorhythmShapeEditor = New BiorhythmShapeEditor()
            editor.AutoSize = True
            editor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            editor.BiorhythmShape = shape
            ' With Dock set to Top and GrowAndShrink sizing, each editor takes a full-width strip
            ' sized to its content.
            editor.Dock = System.Windows.Forms.DockStyle.Top
            editor.Location = New System.Drawing.Point(3, 16)
            editor.MinimumSize = New System.Drawing.Size(420, 27)
            editor.Size = New System.Drawing.Size(563, 27)
            editor.TabIndex = 10

            Return editor
        End Function

        Private Sub CreateBiorhythmSet()
            Dim shapes As CommonBiorhythmShapes = New CommonBiorhythmShapes()
            shapes.SetBirthday(Me.lastBirthDay)

            Dim shapesView As CommonBiorhythmShapesView = New CommonBiorhythmShapesView()
            shapesView.BiorhythmShapes = shapes
            shapesView.Dock = System.Windows.Forms.DockStyle.Fill

            Dim newTabPage As TabPage = New TabPage()
            ' The counter is read before it is incremented, so tabs are named "New Set 0", "New
            ' Set 1" and so on.
            newTabPage.Text = "New Set " & biorhythmSetCount
            biorhythmSetCount += 1

            newTabPage.Controls.Add(shapesView)

            tabControl1.TabPages.Add(newTabPage)
            ' The set's shapes also join the shared view, so they are drawn there as well as
            ' listed in the new tab.
            biorhythmView1.BiorhythmShapes.AddRange(shapes.GetAll())

            tabControl1.SelectTab(newTabPage)
        End Sub

        Private Sub FormDemo_Shown(sender As Object, e As EventArgs)
            Text = "Biorhythm Demo " & GetBiorhythmControlsVersion().ToString(2)

            CreateBiorhythmSet()
        End Sub

        Private Function GetBiorhythmControlsVersion() As Version
            Return Assembly.GetAssembly(GetType(BiorhythmView)).GetName().Version
        End Function

        Private Sub buttonInfo_Click(sender As Object, e As EventArgs)
            Dim infoForm As FormInfo = New FormInfo()

            Dim formInfoLocation As Point = buttonInfo.Parent.PointToScreen(buttonInfo.Location)
            ' Moving up by the form's own height places the info form just above the button.
            formInfoLocation.Y -= infoForm.Height

            infoForm.Location = formInfoLocation
            infoForm.Show(Me)
        End Sub

        Private Sub buttonPrint_Click(sender As Object, e As EventArgs)
            ' The document is disposed when the block ends, after any printing has run.
            Using doc As PrintDocument = New PrintDocument()
                AddHandler doc.PrintPage, AddressOf doc_PrintPage

                printDialog1.Document = doc
                If printDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    doc.Print()
                End If
            End Using
        End Sub

        Private Sub buttonPrintPreview_Click(sender As Object, e As EventArgs)
            Using doc As PrintDocument = New PrintDocument()
                AddHandler doc.PrintPage, AddressOf doc_PrintPage

                printPreviewDialog1.Document = doc
                printPreviewDialog1.ShowDialog()
            End Using
        End Sub

        Private Sub doc_PrintPage(sender As Object, ev As PrintPageEventArgs)
            ' The printable area is rounded and its top-left corner kept, but its height is forced
            ' to a third of its width: a width of 800 gives 800 / 3 = 266.67, which rounds to 267.
            Dim area As RectangleF = Rectangle.Round(ev.PageSettings.PrintableArea)
            area.Height = CSng(Math.Round(area.Width / 3))

            biorhythmView1.Presenter.PaintTo(ev.Graphics, area)
        End Sub

        Private Sub buttonAllBiorhythmShapes_Click(sender As Object, e As EventArgs)
            ' A closed form is disposed, so it counts as not open and a new one is created.
            Dim isAlreadyOpen As Boolean = allBiorhythmsForm IsNot Nothing AndAlso Not allBiorhythmsForm.IsDisposed

            If isAlreadyOpen Then
                allBiorhythmsForm.Focus()
                allBiorhythmsForm.BringToFront()
                allBiorhythmsForm.Activate()
            Else
                allBiorhythmsForm = New FormAllBiorhythms()
                allBiorhythmsForm.BiorhythmShapes = biorhythmView1.BiorhythmShapes
                allBiorhythmsForm.Show(Me)
            End If
        End Sub

        Private Sub buttonInfoAllBiorhythmShapes_Click(sender As Object, e As EventArgs)
            Dim infoForm As FormInfoAllBiorhythmShapes = New FormInfoAllBiorhythmShapes()

            Dim formInfoLocation As Point = buttonInfoAllBiorhythmShapes.Parent.PointToScreen(buttonInfoAllBiorhythmShapes.Location)

            ' Shifting by the width difference lines up the right edges, and adding the button
            ' height places the form just below the button.
            formInfoLocation.X += buttonInfoAllBiorhythmShapes.Width - infoForm.Width
            formInfoLocation.Y += buttonInfoAllBiorhythmShapes.Height

            infoForm.Location = formInfoLocation
            infoForm.Show(Me)
        End Sub
    End Class
End Namespace
