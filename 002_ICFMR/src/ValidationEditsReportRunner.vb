''' <summary>
''' Builds the validation edits Crystal report: a main report fed from Page2, plus subreports that
''' are each fed by their own query. Load fills the main report with _MainReportQuery and writes the
''' header and footer through LoadFields. It then walks the report's objects and, for each subreport
''' object, looks up a query in _QueryList under that object's name and binds the result to the
''' subreport. A failure at any step only shows a message box, and Load still returns the report.
''' </summary>
Public Class ValidationEditsReportRunner
    ''' <summary>
    ''' Maps subreport object names to the SQL that feeds them. A key must equal the subreport's
    ''' object name, or Load reports that subreport as not found.
    ''' </summary>
    Private _QueryList As SortedList
    Private _MainReportQuery As String

    Public Sub New()
        _MainReportQuery = "SELECT Pg2_LicencedCapAtEnd, Pg2_ClientsInFacilityAtEnd, Pg2_MedicaidClientDays FROM Page2"

        _QueryList = New SortedList
        _QueryList.Add("Page8Line30", "SELECT Pg8_Page8_PK, Pg8_BalanceSheetAmt FROM Page8 WHERE Pg8_Page8_PK =34")
        _QueryList.Add("Page9Line47", "SELECT Pg9_Page9_PK, Pg9_BalanceSheetAmt FROM Page9 WHERE Pg9_Page9_PK = 26")
        _QueryList.Add("Page23Line2SumAll", "SELECT Pg23_Total FROM Page23 WHERE Pg23_RefLineNo = 2")
        _QueryList.Add("Page13EducationalExpenses", "SELECT Pg13_SrNo, Pg13_ExpensePerBooks, Pg13_AllowableExpenses FROM Page13 WHERE  Pg13_SrNo ='12'")
        _QueryList.Add("Page14Line12", "SELECT Pg14_SrNo, Pg14_ExpensePerBooks, Pg14_AllowableExpenses FROM Page14 WHERE  Pg14_SrNo ='12'")
        _QueryList.Add("Page15Line34", "SELECT Pg15_SrNo, Pg15_ExpensePerBooks, Pg15_AllowableExpenses FROM Page15 WHERE  Pg15_SrNo ='34'")
    End Sub

    ''' <summary>
    ''' Clears reportDataset, runs the query into it and returns True. Any exception is swallowed,
    ''' so the False result is the only signal, and the caller shows the message.
    ''' </summary>
    Private Function FillReport(ByVal cmd As System.Data.OleDb.OleDbCommand, ByVal adapter As System.Data.OleDb.OleDbDataAdapter, _
            ByVal reportDataset As DataSet, ByVal query As String) As Boolean
        Dim blnSuccess As Boolean = False
        'fill form dataset
        Try
            reportDataset.Tables.Clear()
            cmd.Connection = con
            cmd.CommandText = query
            adapter.SelectCommand = cmd
            adapter.Fill(reportDataset)
            blnSuccess = True
        Catch ex As Exception

        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Fills the facility, period and vendor header objects only outside blank-database mode. The
    ''' fixed "Page 18" marker in the footer is always replaced with "Page 26".
    ''' </summary>
    Protected Overridable Sub LoadFields(ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim txtFooter As CrystalDecisions.CrystalReports.Engine.TextObject

        If BlnAccessBlankDB = False Then
            Dim txtfacilityName As CrystalDecisions.CrystalReports.Engine.TextObject = CType(report.ReportDefinition.ReportObjects("TXTfACILITYNAME"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtfacilityName.Text = CStr(GetFacilityName())

            Dim txtFrom As CrystalDecisions.CrystalReports.Engine.TextObject = CType(report.ReportDefinition.ReportObjects("txtFrom"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtFrom.Text = CStr(GetPeriodFrom())

            Dim txtTo As CrystalDecisions.CrystalReports.Engine.TextObject = CType(report.ReportDefinition.ReportObjects("txtTo"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtTo.Text = CStr(GetPeriodTo())

            Dim txtVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject = CType(report.ReportDefinition.ReportObjects("txtVendorNo"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtVendorNo.Text = CStr(GetProviderNumber())
        End If

        txtFooter = CType(report.ReportDefinition.ReportObjects("txtFooter"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtFooter.Text = ProductName & " " & StrCreateDate & _
            "                                                                     Page 18                                                                    Printed: " _
            & Now
        txtFooter.Text = txtFooter.Text.Replace("Page 18", "Page 26")

    End Sub

    Public Function Load() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim vdReport As New ICFMRReports.ValidationEdits
        Dim reportDataset As New DataSet
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter

        cmd.Connection = con

        ' Blank-database mode shows page header section 3 in place of section 1.
        If BlnAccessBlankDB = True Then
            vdReport.PageHeaderSection1.SectionFormat.EnableSuppress = True
            vdReport.PageHeaderSection3.SectionFormat.EnableSuppress = False
        Else
            vdReport.PageHeaderSection1.SectionFormat.EnableSuppress = False
            vdReport.PageHeaderSection3.SectionFormat.EnableSuppress = True
        End If

        ' If the main query fails, LoadFields is skipped as well, so the header and footer objects
        ' are left unset.
        If FillReport(cmd, adapter, reportDataset, _MainReportQuery) Then
            vdReport.SetDataSource(reportDataset)
            LoadFields(vdReport)
        Else
            MsgBox("ERROR ValidationEditReportRunner Could not fill main report ")
        End If

        For Each obj As CrystalDecisions.CrystalReports.Engine.ReportObject In vdReport.ReportDefinition.ReportObjects
            If obj.Kind = CrystalDecisions.Shared.ReportObjectKind.SubreportObject Then
                Dim subRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
                Dim surReportDataset As DataSet
                Dim subreportName As String = obj.Name
                ' Each subreport gets a new DataSet, because FillReport clears the tables of the
                ' set it is given. This keeps one subreport's rows apart from the next fill.
                surReportDataset = New DataSet
                If _QueryList.Contains(subreportName) Then
                    If FillReport(cmd, adapter, surReportDataset, CStr(_QueryList(subreportName))) Then
                        ' The report object's name also serves as the name passed to
                        ' OpenSubreport.
                        subRpt = vdReport.OpenSubreport(subreportName)
                        subRpt.SetDataSource(surReportDataset)
                    Else
                        MsgBox("ERROR ValidationEditReportRunner Could not fill sub report " & subreportName)
                    End If
                Else
                    MsgBox("ERROR ValidationEditReportRunner Could not find sub report " & subreportName & " in _QueryList")
                End If
            End If
        Next

        Return vdReport
    End Function


End Class
