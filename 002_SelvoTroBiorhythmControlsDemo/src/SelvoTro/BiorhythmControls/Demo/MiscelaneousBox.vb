Imports SelvoTro.BiorhythmControls.WinForms

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    ''' <summary>
    ''' Edits the chart's display options (border, grid, day labels, Sundays, X day, total days,
    ''' today colour, font and colours) in a property grid.
    ''' </summary>
    Public Partial Class MiscelaneousBox
        Inherits System.Windows.Forms.UserControl

        Private biorhythmView1 As BiorhythmView

        Public Property BiorhythmView As BiorhythmView
            Get
                Return biorhythmView1
            End Get
            Set
                ' With no chart the grid shows nothing.
                biorhythmView1 = Value
                propertyGridOptions.SelectedObject = biorhythmView1
            End Set
        End Property

        Public Sub New()
            MyBase.New
            InitializeComponent()
        End Sub
    End Class
End Namespace
