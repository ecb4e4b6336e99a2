Imports SelvoTro.BiorhythmControls.Core.BiorhythmModel
Imports SelvoTro.BiorhythmControls.WinForms

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    ''' <summary>
    ''' Each test builds a fresh FormDemo with OpenDemo, drives it only through its real controls,
    ''' found by name with Find, and disposes it with Using. Modal dialogs are answered by WhenOpen,
    ''' and date pickers by PickDate.
    ''' </summary>
    Public Class FormDemoTests

        <Fact>
        Public Sub OpensWithTheFirstSetOnTheChart()
            Using form As FormDemo = OpenDemo()
                Dim tabs As TabControl = Find(Of TabControl)(form, "tabControl1")
                Assert.Equal("New Set 0", tabs.SelectedTab.Text)
                Assert.StartsWith("Biorhythm Demo ", form.Text)
                Dim shapes As BiorhythmShapeList = Find(Of BiorhythmView)(form, "biorhythmView1").BiorhythmShapes
                ' A set holds all 13 ready shapes, and only the four primary ones start visible,
                ' in the set's order.
                Assert.Equal(13, shapes.Count)
                Assert.Equal({"Physical", "Emotional", "Intellectual", "Intuitive"}, shapes.Where(Function(s) s.IsVisible).Select(Function(s) s.Name))
                ' Each shape's editor carries one checkBoxIsVisible, so 13 matches in the selected
                ' tab means one editor per shape.
                Assert.Equal(13, tabs.SelectedTab.Controls.Find("checkBoxIsVisible", True).Length)
            End Using
        End Sub

        <Fact>
        Public Sub CreateSetAddsATabWithThirteenMoreShapes()
            Using form As FormDemo = OpenDemo()
                Find(Of Button)(form, "buttonCreateBiorhythmSet").PerformClick()

                Assert.Equal("New Set 1", Find(Of TabControl)(form, "tabControl1").SelectedTab.Text)
                ' The second set adds its own 13 shapes to the same chart, so 13 + 13 = 26, and
                ' its tab, numbered next, becomes the selected one.
                Assert.Equal(26, Find(Of BiorhythmView)(form, "biorhythmView1").BiorhythmShapes.Count)
            End Using
        End Sub

        <Fact>
        Public Sub AddBiorhythmAddsTheChosenShapeAndCancelAddsNothing()
            Using form As FormDemo = OpenDemo()
                Dim shapes As BiorhythmShapeList = Find(Of BiorhythmView)(form, "biorhythmView1").BiorhythmShapes
                Dim panel As Panel = Find(Of Panel)(form, "panelIndividualBiorhythms")
                Dim firstChosen As Integer = -1
                ' The handler must be armed before the click, because PerformClick does not return
                ' until the modal dialog closes; the timer's tick runs inside that modal loop.
                WhenOpen(Of FormCreateBiorhythmShape)(
                    Sub(dialog)
                        firstChosen = Find(Of ListBox)(dialog, "listBoxBiorhythms").SelectedIndex
                        ' Four primary shapes take indices 0 to 3, and the secondary ones follow
                        ' as Passion, Mastery, Wisdom, so index 5 is Mastery, as the name check
                        ' below expects.
                        Find(Of ListBox)(dialog, "listBoxBiorhythms").SelectedIndex = 5
                        ' A time of day is set so that the birthday check shows that only the date
                        ' part reaches the shape.
                        Find(Of DateTimePicker)(dialog, "dateTimePickerBirthday").Value = New DateTime(1990, 1, 2, 15, 0, 0)
                        Find(Of Button)(dialog, "buttonOK").PerformClick()
                    End Sub)
                Find(Of Button)(form, "buttonAddBiorhythm").PerformClick()

                Assert.Equal(0, firstChosen)
                Assert.Equal(14, shapes.Count)
                Dim added As BiorhythmShape = shapes.Last()
                Assert.Equal("Mastery", added.Biorhythm.Name)
                Assert.Equal(New DateTime(1990, 1, 2), added.Birthday)
                Assert.True(added.IsVisible)
                ' The added shape gets exactly one editor in the individual panel, bound to the
                ' very object in the chart's list.
                Assert.Same(added, DirectCast(panel.Controls.Cast(Of Control)().Single(), BiorhythmShapeEditor).BiorhythmShape)
                Assert.Equal("Individual Biorhythms", Find(Of TabControl)(form, "tabControl1").SelectedTab.Text)

                ' Cancelling leaves both the shape count at 14 and the panel with its single
                ' editor.
                WhenOpen(Of FormCreateBiorhythmShape)(Sub(dialog) Find(Of Button)(dialog, "buttonCancel").PerformClick())
                Find(Of Button)(form, "buttonAddBiorhythm").PerformClick()
                Assert.Equal(14, shapes.Count)
                Assert.Equal(1, panel.Controls.Count)
            End Using
        End Sub

        <Fact>
        Public Sub ShapeEditorChangesReachTheShapeAndTheChartEvents()
            Using form As FormDemo = OpenDemo()
                Dim view As BiorhythmView = Find(Of BiorhythmView)(form, "biorhythmView1")
                Dim log As New List(Of String)
                ' The handlers log the chart's events in order, so the expected log shows one
                ' event per edit. The write-back from PopulateControls adds no second entry.
                AddHandler view.ChartLineWidthChanged, Sub(sender, e) log.Add($"{e.BiorhythmShapeName} {e.NewLineWidth}")
                AddHandler view.ChartBiorhythmChanged, Sub(sender, e) log.Add($"{e.BiorhythmShapeName} {e.NewBiorhythm.Name}")
                AddHandler view.ChartLineStyleChanged, Sub(sender, e) log.Add($"{e.BiorhythmShapeName} {e.NewLineStyle}")
                AddHandler view.ChartVisibilityChanged, Sub(sender, e) log.Add($"{e.BiorhythmShapeName} {e.NewVisibility}")
                Dim editor As BiorhythmShapeEditor = EditorOf(form, "Emotional")
                Dim shape As BiorhythmShape = editor.BiorhythmShape

                Find(Of NumericUpDown)(editor, "numericUpDownLineWidth").Value = 3
                ' The combo uses CreateAllBiorhythmShapes order: 0 to 3 are primary, 4 is Passion,
                ' 5 is Mastery, 6 is Wisdom.
                Find(Of ComboBox)(editor, "comboBoxBiorhythm").SelectedIndex = 6
                ' This is the fifth ChartLineStyle value in GetValues order, which the expected
                ' log names Dot.
                Find(Of ComboBox)(editor, "comboBoxLineStyle").SelectedIndex = 4
                Find(Of CheckBox)(editor, "checkBoxIsVisible").Checked = False

                ' The shape keeps the name Emotional after its biorhythm becomes Wisdom, so a
                ' shape's name does not follow its biorhythm.
                Assert.Equal({"Emotional 3", "Emotional Wisdom", "Emotional Dot", "Emotional False"}, log)
                Assert.Equal(3, shape.LineWidth)
                Assert.Equal("Wisdom", shape.Biorhythm.Name)
            End Using
        End Sub

        <Fact>
        Public Sub SetButtonsShowAndHideGroupsAndSetTheBirthday()
            Using form As FormDemo = OpenDemo()
                Dim shapes As BiorhythmShapeList = Find(Of BiorhythmView)(form, "biorhythmView1").BiorhythmShapes
                Dim setView As Control = Find(Of TabControl)(form, "tabControl1").SelectedTab
                ' The names are recomputed on every call, in the set's order, so each assertion
                ' sees the state after the latest click.
                Dim visibleNames As Func(Of String()) = Function() shapes.Where(Function(s) s.IsVisible).Select(Function(s) s.Name).ToArray()

                ' Each group button leaves only its own group visible, as every expected list
                ' holds just that group.
                Find(Of Button)(setView, "buttonSecondary").PerformClick()
                Assert.Equal({"Passion", "Mastery", "Wisdom"}, visibleNames())
                ' The editors' check boxes follow the set buttons through the shape events each
                ' editor subscribes to.
                Assert.True(Find(Of CheckBox)(EditorOf(form, "Mastery"), "checkBoxIsVisible").Checked)
                Assert.False(Find(Of CheckBox)(EditorOf(form, "Physical"), "checkBoxIsVisible").Checked)
                Find(Of Button)(setView, "buttonExtra").PerformClick()
                Assert.Equal({"Perception", "Psychic", "Success"}, visibleNames())
                Find(Of Button)(setView, "buttonIChing").PerformClick()
                Assert.Equal({"Esthetic", "Self-Awareness", "Spiritual"}, visibleNames())
                Find(Of Button)(setView, "buttonPrimary").PerformClick()
                Assert.Equal({"Physical", "Emotional", "Intellectual", "Intuitive"}, visibleNames())
                Find(Of Button)(setView, "buttonShowAll").PerformClick()
                Assert.Equal(13, visibleNames().Length)
                Find(Of Button)(setView, "buttonHideAll").PerformClick()
                Assert.Empty(visibleNames())

                ' One pick sets every shape's birthday, and each editor's button text follows
                ' through BirthdayChanged.
                PickDate(Find(Of Button)(setView, "buttonSetBirthday"), New DateTime(2001, 2, 3))
                Assert.All(shapes, Sub(s) Assert.Equal(New DateTime(2001, 2, 3), s.Birthday))
                Assert.Equal(New DateTime(2001, 2, 3).ToShortDateString(), Find(Of Button)(EditorOf(form, "Spiritual"), "buttonBirthday").Text)
            End Using
        End Sub

        <Fact>
        Public Sub EditorBirthdayChangesOnlyWhenADayIsPicked()
            Using form As FormDemo = OpenDemo()
                Dim editor As BiorhythmShapeEditor = EditorOf(form, "Physical")
                Dim birthday As DateTime = editor.BiorhythmShape.Birthday

                ' Passing Nothing closes the picker without a day, which must leave the birthday
                ' unchanged.
                PickDate(Find(Of Button)(editor, "buttonBirthday"), Nothing)
                Assert.Equal(birthday, editor.BiorhythmShape.Birthday)
                PickDate(Find(Of Button)(editor, "buttonBirthday"), New DateTime(1975, 5, 6))
                Assert.Equal(New DateTime(1975, 5, 6), editor.BiorhythmShape.Birthday)
            End Using
        End Sub

        <Fact>
        Public Sub DateTimesBoxFollowsAndMovesTheChart()
            Using form As FormDemo = OpenDemo()
                Dim view As BiorhythmView = Find(Of BiorhythmView)(form, "biorhythmView1")

                view.FirstDay = New DateTime(2020, 3, 1)
                ' The pickers follow the chart, and the last-day picker tracks the LastDay the
                ' chart derives.
                Assert.Equal(New DateTime(2020, 3, 1), Find(Of DateTimePicker)(form, "dateTimePickerFirstDay").Value)
                Assert.Equal(view.LastDay, Find(Of DateTimePicker)(form, "dateTimePickerLastDay").Value)

                ' The X day keeps its index, so the first day moves with it.
                Find(Of DateTimePicker)(form, "dateTimePickerXDay").Value = New DateTime(2020, 3, 5)
                Assert.Equal(New DateTime(2020, 3, 5), view.XDay)
                Assert.Equal(view.FirstDay, Find(Of DateTimePicker)(form, "dateTimePickerFirstDay").Value)
                Assert.NotEqual(New DateTime(2020, 3, 1), view.FirstDay)

                ' Letting go of the chart leaves its days as they are.
                Dim firstDay As DateTime = view.FirstDay
                ' Detaching the box from the chart must not push any picker value back into it.
                Find(Of DateTimesBox)(form, "dateTimesBox1").BiorhythmView = Nothing
                Assert.Equal(firstDay, view.FirstDay)
            End Using
        End Sub

        <Fact>
        Public Sub MiscelaneousBoxChangeReachesTheChart()
            Using form As FormDemo = OpenDemo()
                Dim view As BiorhythmView = Find(Of BiorhythmView)(form, "biorhythmView1")
                Dim grid As PropertyGrid = Find(Of PropertyGrid)(form, "propertyGridOptions")
                Assert.Same(view, grid.SelectedObject)

                ' The value is set through the property descriptor, as the grid itself would,
                ' which reaches the selected BiorhythmView directly.
                GridItemOf(grid, "IsGridVisible").PropertyDescriptor.SetValue(grid.SelectedObject, False)

                Assert.False(view.IsGridVisible)
            End Using
        End Sub

        <Fact>
        Public Sub EventsTriggeredBoxLogsTheChartChanges()
            Using form As FormDemo = OpenDemo()
                Dim log As TextBox = Find(Of TextBox)(form, "textBoxEvent")
                Dim before As Integer = log.TextLength
                ' Only the four visible shapes log a change; already hidden shapes raise no
                ' visibility event.
                Find(Of Button)(Find(Of TabControl)(form, "tabControl1").SelectedTab, "buttonHideAll").PerformClick()
                Find(Of BiorhythmView)(form, "biorhythmView1").TotalDays = 20

                ' Every log entry ends with a CRLF, so splitting leaves a trailing empty string.
                Assert.Equal({"ChartVisibilityChanged [Physical]: False", "ChartVisibilityChanged [Emotional]: False",
                              "ChartVisibilityChanged [Intellectual]: False", "ChartVisibilityChanged [Intuitive]: False",
                              "TotalDaysChanged: 20", ""}, log.Text.Substring(before).Split({vbCrLf}, StringSplitOptions.None))
            End Using
        End Sub

        <Fact>
        Public Sub AllBiorhythmsListsEveryShapeAndLaterOnesInStepWithTheSetEditors()
            Using form As FormDemo = OpenDemo()
                Dim shapes As BiorhythmShapeList = Find(Of BiorhythmView)(form, "biorhythmView1").BiorhythmShapes
                Find(Of Button)(form, "buttonAllBiorhythmShapes").PerformClick()
                ' The window is found among the main form's owned forms, so it stays open beside
                ' the form rather than as a modal dialog.
                Dim allForm As FormAllBiorhythms = form.OwnedForms.OfType(Of FormAllBiorhythms)().Single()
                Dim editors As Func(Of BiorhythmShapeEditor()) = Function() Find(Of Panel)(allForm, "panel1").Controls.OfType(Of BiorhythmShapeEditor)().ToArray()
                Assert.Equal(13, editors().Length)

                Find(Of Button)(form, "buttonCreateBiorhythmSet").PerformClick()
                ' Both sides are sorted by hash code to compare them as sets, since the window's
                ' editor order need not match the list. After the new set, both hold 26 shapes.
                Assert.Equal(shapes.OrderBy(Function(s) s.GetHashCode()), editors().Select(Function(e) e.BiorhythmShape).OrderBy(Function(s) s.GetHashCode()))

                Dim physical As BiorhythmShapeEditor = EditorOf(form, "Physical")
                Find(Of NumericUpDown)(physical, "numericUpDownLineWidth").Value = 4
                ' The window's editor for the same shape shows the new width, because both editors
                ' listen to that shape's events.
                Assert.Equal(4, Find(Of NumericUpDown)(editors().Single(Function(e) e.BiorhythmShape Is physical.BiorhythmShape), "numericUpDownLineWidth").Value)

                Find(Of Button)(form, "buttonAllBiorhythmShapes").PerformClick()
                ' A second click must not open another window.
                Assert.Single(form.OwnedForms.OfType(Of FormAllBiorhythms)())
            End Using
        End Sub

        <Fact>
        Public Sub InfoOpensAboveItsButton()
            Using form As FormDemo = OpenDemo()
                Dim button As Button = Find(Of Button)(form, "buttonInfo")
                button.PerformClick()

                Dim info As FormInfo = form.OwnedForms.OfType(Of FormInfo)().Single()
                ' The pop-up's bottom edge sits at the button's top, in screen coordinates.
                Assert.Equal(button.Parent.PointToScreen(button.Location).Y, info.Bottom)
            End Using
        End Sub

        ''' <summary>
        ''' The editor of the selected set's shape with that name.
        ''' </summary>
        Private Shared Function EditorOf(form As FormDemo, name As String) As BiorhythmShapeEditor
            ' Only the selected tab is searched, so with several sets the current set's editor is
            ' returned.
            Dim setTab As TabPage = Find(Of TabControl)(form, "tabControl1").SelectedTab
            ' Controls.Find matches on Name, so the editors must be named BiorhythmShapeEditor.
            ' Single throws if no editor, or more than one, has the shape name.
            Return setTab.Controls.Find("BiorhythmShapeEditor", True).Cast(Of BiorhythmShapeEditor)().Single(Function(e) e.BiorhythmShape.Name = name)
        End Function

        ''' <summary>
        ''' Clicks the button and closes the picker it opens, with that day chosen or none.
        ''' </summary>
        Private Shared Sub PickDate(button As Button, day As DateTime?)
            button.PerformClick()
            ' The picker is found after PerformClick returns, so it must be shown modeless; a
            ' modal picker would block here.
            Dim picker As FormDateTimePicker = Application.OpenForms.OfType(Of FormDateTimePicker)().Single()
            ' SelectedDate is nullable, and Nothing stands for closing without a chosen day.
            picker.SelectedDate = day
            picker.Close()
        End Sub

        ''' <summary>
        ''' Runs the action on the dialog of that type once it is open; ShowDialog runs the timer.
        ''' </summary>
        Private Shared Sub WhenOpen(Of T As Form)(action As Action(Of T))
            ' This WinForms timer ticks on the UI thread through the message loop, which the
            ' dialog's modal loop keeps pumping.
            Dim timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                    ' A form can be in OpenForms before it is shown, so the action waits until the
                    ' dialog is visible.
                    If dialog Is Nothing OrElse Not dialog.Visible Then Return
                    ' Disposing the timer stops further ticks, so the action runs once.
                    timer.Dispose()
                    action(dialog)
                End Sub
            timer.Start()
        End Sub

        Private Shared Function GridItemOf(grid As PropertyGrid, label As String) As GridItem
            ' Walking up from the selected item reaches the root, whose children are the
            ' categories searched below.
            Dim root As GridItem = grid.SelectedGridItem
            While root.Parent IsNot Nothing
                root = root.Parent
            End While
            ' The first property with that label across all categories is returned, and First
            ' throws if none matches.
            Return root.GridItems.Cast(Of GridItem)().SelectMany(Function(category) category.GridItems.Cast(Of GridItem)()).First(Function(item) item.Label = label)
        End Function

        Private Shared Function OpenDemo() As FormDemo
            Dim form As New FormDemo()
            form.Show()
            ' Shown, which puts the first set on the chart, comes through the message queue.
            Application.DoEvents()
            Return form
        End Function

        Private Shared Function Find(Of T As Control)(parent As Control, name As String) As T
            ' The search covers all descendants. First throws if no control has the name, and
            ' DirectCast throws if the control is not a T.
            Return DirectCast(parent.Controls.Find(name, True).First(), T)
        End Function
    End Class
End Namespace
