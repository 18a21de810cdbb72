' Builds the Page 18 report from two sources. The main report is bound to every row of Page18a.
' Its embedded subreport gets Page18b amounts joined with schedule descriptions from Page11 to
' Page17. The constructor only sets query strings in inherited fields, and Load runs them through
' inherited helpers in a fixed order: DeleteTable, then the Page18a select, then the query that
' creates Page18Desc, then the select that reads it back.
#Region "Namespaces"
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
#End Region

''' <summary>
''' The fill query unions the key and description of Pages 11 to 17, each tagged with its page
''' number. The union takes its column names from the first branch, which is why the join and the
''' select use the Pg11_ names for every page. For example, a Page18b row with page number 14 and
''' schedule ID 5 gets the description of Page14 row 5, and rows with no match are dropped by the
''' inner join.
''' </summary>
Public Class Page18ReportRunner
    Inherits Page23ReportRunner
    Private SelectTable18AQuery As String
    ' Constructor initializes objects of class 

    Public Sub New()

        ' Query to fill the table Page18Desc.
        FillTableQuery = "SELECT Page18b.Pg18b_PageNo, " & _
                        " Page18b.Pg18b_Explanation, " & _
                        " Page18b.Pg18b_ScheduleID, " & _
                        " Page18b.Pg18b_Schedule, " & _
                        " Temp.Pg11_Description, " & _
                        " Page18b.Pg18b_SchedLineRef, " & _
                        " Page18b.Pg18b_Amount " & _
                    "INTO Page18Desc " & _
                    "FROM " & _
                    "(SELECT 11 as pagno, " & _
                        " Page11.Pg11_Page11_PK, " & _
                        " Page11.Pg11_Description " & _
                    "FROM Page11 " & _
                    "UNION " & _
                    "SELECT 12 as pagno, " & _
                        " Page12.Pg12_Page12_PK, " & _
                        " Page12.Pg12_Description " & _
                    "FROM Page12 " & _
                    "UNION " & _
                    "SELECT 13 as pagno, " & _
                        " Page13.Pg13_Page13_PK, " & _
                        " Page13.Pg13_Description " & _
                    "FROM Page13 " & _
                    "UNION " & _
                    "SELECT 14 as pagno, " & _
                        " Page14.Pg14_Page14_PK, " & _
                        " Page14.Pg14_Description " & _
                    "FROM Page14 " & _
                    "UNION " & _
                    "SELECT 15 as pagno, " & _
                        " Page15.Pg15_Page15_PK, " & _
                        " Page15.Pg15_Description " & _
                    "FROM Page15 " & _
                    "UNION " & _
                    "SELECT 16 as pagno, " & _
                        " Page16.Pg16_Page16_PK, " & _
                        " Page16.Pg16_Description " & _
                    "FROM Page16 " & _
                    "UNION " & _
                        "SELECT 17 as pagno, " & _
                        " Page17.Pg17_Page17_PK, " & _
                        " Page17.Pg17_Description " & _
                    "FROM Page17) " & _
                     " Temp INNER JOIN Page18b " & _
                     "ON page18b.Pg18b_ScheduleID = Temp.Pg11_Page11_PK AND Page18b.Pg18b_PageNo = Temp.pagno"
        ' SELECT query to select the records from the table Page18Desc.
        SelectTableQuery = "SELECT Pg18b_PageNo, Pg18b_Explanation, Pg18b_Schedule, " & _
                           "Pg11_Description, Pg18b_SchedLineRef, Pg18b_Amount " & _
                           "FROM Page18Desc"

        ' All Page18a columns go to the main report, unlike the named-column select used for the
        ' subreport.
        SelectTable18AQuery = "SELECT * from Page18a"
        ' Query to drop the table Page18Desc.
        DropTable = "DROP TABLE Page18Desc"
    End Sub

    ' This procedure is used for loading crystal reports fields.
    Private Sub MainReportLoadFields(ByVal report As ReportDocument)
        Dim txtFooter As TextObject
        txtFooter = CType(report.ReportDefinition.ReportObjects("txtFooter"), TextObject)
        ' The footer joins the product name, the creation date string, the page label and the
        ' current time from Now; the runs of spaces push the parts apart on one line.
        txtFooter.Text = clsCommonFunction.ProductName & " " & clsCommonFunction.StrCreateDate & _
                   "                                                                     Page 18                                                                    Printed: " & Now
    End Sub

    ' Overridden Load() function of the parent class.
    ' This function calls the remaining functions to 
    ' Create table, Fill table, Drop Table and Fill Report.
    Public Overrides Function Load() As ReportDocument
        ' Create a new report.
        Dim report As ReportDocument = New ICFMRReports.ICFMR_Rpt_Page18All()
        Dim subreport As SubreportObject
        Dim txtFooter As TextObject
        Dim dataset As DataSet
        Dim command As OleDbCommand = New OleDbCommand
        Dim dataAdapter As OleDbDataAdapter = New OleDbDataAdapter

        'Create Table Page18Desc
        If DeleteTable(command) Then
            'Create dataset.
            dataset = New DataSet
            ' Reached only when DeleteTable returns True; otherwise Load returns the report with
            ' no data bound. Below, the fill query must run before the select, since the select
            ' reads the Page18Desc table that SELECT ... INTO creates. A fresh DataSet keeps those
            ' rows apart from the Page18a rows bound here.
            FillReport(command, dataAdapter, dataset, SelectTable18AQuery)
            MainReportLoadFields(report)
            report.SetDataSource(dataset)
            'Create dataset.
            dataset = New DataSet
            ' Fill table Page18Desc through dataset.
            FillReport(command, dataAdapter, dataset, FillTableQuery)
            ' Fill dataset with SELECT statement values.
            FillReport(command, dataAdapter, dataset, SelectTableQuery)
            ' The subreport is found by name in the report definition and opened as its own
            ' document, and LoadFields and the second dataset apply to that document.
            subreport = CType(report.ReportDefinition.ReportObjects("ICFMR_Rpt_Page18"), SubreportObject)
            Dim subreportDocument As ReportDocument = report.OpenSubreport(subreport.SubreportName)
            LoadFields(subreportDocument)
            txtFooter = CType(subreportDocument.ReportDefinition.ReportObjects("txtFooter"), TextObject)
            ' Cleared, so footer text is set only on the main report.
            txtFooter.Text = ""
            ' Fill the report with the values of dataset.
            subreportDocument.SetDataSource(dataset)
        End If

        ' Return the report value.
        Return report
    End Function

End Class
