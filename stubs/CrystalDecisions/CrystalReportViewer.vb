' Stand-in for the outside report engine (Crystal Reports): the viewer control. It shows the report's file
' name, its parameter values and its rows (and those of its sub-reports) as plain text in a read-only box.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.Control

        Private ReadOnly txtRelatorio As New Global.System.Windows.Forms.TextBox()
        Private mReportSource As Object

        Public Sub New()
            txtRelatorio.Multiline = True
            txtRelatorio.ReadOnly = True
            txtRelatorio.WordWrap = False
            txtRelatorio.ScrollBars = Global.System.Windows.Forms.ScrollBars.Both
            txtRelatorio.Font = New Global.System.Drawing.Font(Global.System.Drawing.FontFamily.GenericMonospace, 9.0!)
            txtRelatorio.Dock = Global.System.Windows.Forms.DockStyle.Fill
            Controls.Add(txtRelatorio)
        End Sub

        ''' <summary>The ReportDocument shown.</summary>
        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(value As Object)
                mReportSource = value
                Dim doc As ReportDocument = TryCast(value, ReportDocument)
                txtRelatorio.Text = If(doc Is Nothing, "", String.Join(Environment.NewLine, doc.Linhas()))
            End Set
        End Property

    End Class

End Namespace
