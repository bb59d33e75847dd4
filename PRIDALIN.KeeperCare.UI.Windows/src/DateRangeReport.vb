Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' What the generated classes of the project's reports (rpt*.vb, from their .rpt files) share:
''' the report's Section2, its page header, holds the text objects StartDate and EndDate, which
''' the viewer forms fill with the range chosen in frmReports.
''' </summary>
Public MustInherit Class DateRangeReport
    Inherits ReportClass

    Protected Sub New(ByVal resourceName As String, ByVal tableName As String)
        MyBase.New(resourceName, tableName, New Section("Section2", New TextObject("StartDate"), New TextObject("EndDate")))
    End Sub

    Public ReadOnly Property Section2() As Section
        Get
            Return Me.Sections(0)
        End Get
    End Property

End Class
