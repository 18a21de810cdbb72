''' <summary>
''' Builds the page 23 Crystal report from the Page23 table by staging a flattened copy of that
''' table in the work table Page22_Qry. Load first drops the work table through DeleteTable. It then
''' runs the SELECT INTO query, which rebuilds the table with one row per group and one column per
''' category and line, and reads that table back into a DataSet with the select query. LoadFields
''' writes the header and footer text, and the DataSet becomes the report's data source. The
''' constructor sets the three SQL strings and properties expose them for reading and writing, so
''' any change must be made before Load runs.
''' </summary>
Public Class Page23ReportRunner
    ''' <summary>
    ''' A SELECT INTO statement, which fails while Page22_Qry still exists, so the drop has to run
    ''' before it.
    ''' </summary>
    Private _FillTableQuery As String
    Private _SelectTableQuery As String
    Private _DropTable As String

    Public Sub New()
        MyBase.New()

        _FillTableQuery = "SELECT Pg23_refGroupNo, " & _
        " (Select Val(B.Pg23_intermittent) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 1) AS  Pg23_intermittent1, " & _
        " (Select Val(B.Pg23_intermittent) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 2) AS  Pg23_intermittent2, " & _
        " (Select Val(B.Pg23_intermittent) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 3) AS  Pg23_intermittent3, " & _
        " (Select Val(B.Pg23_intermittent) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 4) AS  Pg23_intermittent4, " & _
        " (Select Val(B.Pg23_intermittent) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 5) AS  Pg23_intermittent5, " & _
        " (Select Val(B.Pg23_intermittent) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 6) AS  Pg23_intermittent6, " & _
        " (Select Val(B.Pg23_Limited) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 1) AS  Pg23_Limited1, " & _
        " (Select Val(B.Pg23_Limited) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 2) AS  Pg23_Limited2, " & _
        " (Select Val(B.Pg23_Limited) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 3) AS  Pg23_Limited3, " & _
        " (Select Val(B.Pg23_Limited) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 4) AS  Pg23_Limited4, " & _
        " (Select Val(B.Pg23_Limited) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 5) AS  Pg23_Limited5, " & _
        " (Select Val(B.Pg23_Limited) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 6) AS  Pg23_Limited6, " & _
        " (Select Val(B.Pg23_Extensive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 1) AS  Pg23_Extensive1, " & _
        " (Select Val(B.Pg23_Extensive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 2) AS  Pg23_Extensive2, " & _
        " (Select Val(B.Pg23_Extensive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 3) AS  Pg23_Extensive3, " & _
        " (Select Val(B.Pg23_Extensive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 4) AS  Pg23_Extensive4, " & _
        " (Select Val(B.Pg23_Extensive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 5) AS  Pg23_Extensive5, " & _
        " (Select Val(B.Pg23_Extensive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 6) AS  Pg23_Extensive6, " & _
        " (Select Val(B.Pg23_Pervasive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 1) AS  Pg23_Pervasive1, " & _
        " (Select Val(B.Pg23_Pervasive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 2) AS  Pg23_Pervasive2, " & _
        " (Select Val(B.Pg23_Pervasive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 3) AS  Pg23_Pervasive3, " & _
        " (Select Val(B.Pg23_Pervasive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 4) AS  Pg23_Pervasive4, " & _
        " (Select Val(B.Pg23_Pervasive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 5) AS  Pg23_Pervasive5, " & _
        " (Select Val(B.Pg23_Pervasive) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 6) AS  Pg23_Pervasive6, " & _
        " (Select Val(B.Pg23_Total) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 1) AS  Pg23_Total1, " & _
        " (Select Val(B.Pg23_Total) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 2) AS  Pg23_Total2, " & _
        " (Select Val(B.Pg23_Total) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 3) AS  Pg23_Total3, " & _
        " (Select Val(B.Pg23_Total) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 4) AS  Pg23_Total4, " & _
        " (Select Val(B.Pg23_Total) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 5) AS  Pg23_Total5, " & _
        " (Select Val(B.Pg23_Total) FROM Page23 as  B Where B.Pg23_refGroupNo = A.Pg23_refGroupNo  AND  B.Pg23_refLineNo = 6) AS  Pg23_Total6 " & _
        " INTO Page22_Qry " & _
        " FROM Page23 as A " & _
        " GROUP BY Pg23_refGroupNo " & _
        " ORDER BY Pg23_refGroupNo "

        _SelectTableQuery = "SELECT Pg23_refGroupNo, Pg23_intermittent1, Pg23_intermittent2, Pg23_intermittent3, Pg23_intermittent4, " & _
        "Pg23_Limited1, Pg23_Limited2, Pg23_Limited3, Pg23_Limited4, Pg23_Extensive1, Pg23_Extensive2, Pg23_Extensive3, Pg23_Extensive4, " & _
        "Pg23_Pervasive1, Pg23_Pervasive2, Pg23_Pervasive3, Pg23_Pervasive4, Pg23_Total1, Pg23_Total2, " & _
        "Pg23_Total3, Pg23_Total4, Pg23_Total5, Pg23_Total6 FROM Page22_Qry"

        ' DeleteTable reaches this statement through the DropTable property.
        _DropTable = "DROP TABLE Page22_Qry"


    End Sub

    ''' <summary>
    ''' Runs one query into reportDataset through the adapter and returns True on success. The
    ''' tables are cleared first, so the DataSet holds only the result of the latest call. When
    ''' given the SELECT INTO query, the useful effect of the call is the rebuilt work table. Any
    ''' exception shows a message box with its text and returns False.
    ''' </summary>
    Protected Function FillReport(ByVal cmd As System.Data.OleDb.OleDbCommand, ByVal adapter As System.Data.OleDb.OleDbDataAdapter, ByVal reportDataset As DataSet, ByVal query As String) As Boolean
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
            MsgBox("ERROR Page23ReportRunner::FillReport Could not fill report - " & ex.Message)
        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Drops the work table named by the DropTable property. The Catch also returns True, so a
    ''' failed drop, such as on a first run before Page22_Qry exists, still lets Load go on. If the
    ''' table was really left in place, the later SELECT INTO then fails and shows its own message.
    ''' </summary>
    Protected Function DeleteTable(ByVal cmd As System.Data.OleDb.OleDbCommand) As Boolean
        Dim blnSuccess As Boolean = False
        'Delete form table
        Try
            cmd.Connection = con
            cmd.CommandText = DropTable
            cmd.ExecuteNonQuery()
            blnSuccess = True
        Catch ex As Exception
            blnSuccess = True
        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Writes text into the report's named text objects. The facility, period and vendor fields are
    ''' filled only when BlnAccessBlankDB is False, while the footer is written in both modes. The
    ''' method is Overridable, so subclasses can change it for their own reports.
    ''' </summary>
    Protected Overridable Sub LoadFields(ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim txtFooter As CrystalDecisions.CrystalReports.Engine.TextObject
        If BlnAccessBlankDB = False Then
            Dim txtfacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
            txtfacilityName = CType(report.ReportDefinition.ReportObjects("TXTfACILITYNAME"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtfacilityName.Text = CStr(GetFacilityName())

            Dim txtFrom As CrystalDecisions.CrystalReports.Engine.TextObject
            txtFrom = CType(report.ReportDefinition.ReportObjects("txtFrom"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtFrom.Text = CStr(GetPeriodFrom())

            Dim txtTo As CrystalDecisions.CrystalReports.Engine.TextObject
            txtTo = CType(report.ReportDefinition.ReportObjects("txtTo"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtTo.Text = CStr(GetPeriodTo())

            Dim txtVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
            txtVendorNo = CType(report.ReportDefinition.ReportObjects("txtVendorNo"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtVendorNo.Text = CStr(GetProviderNumber())
        End If
        txtFooter = CType(report.ReportDefinition.ReportObjects("txtFooter"), CrystalDecisions.CrystalReports.Engine.TextObject)


        ' The footer is built with a fixed "Page 18" marker between padding spaces, and the real
        ' page number is swapped in afterwards by string replacement. Now stamps the print time.
        txtFooter.Text = ProductName & " " & StrCreateDate & _
            "                                                                     Page 18                                                                    Printed: " _
            & Now
        ' GetType gives the full name of the runtime class, so only an instance of exactly this
        ' class gets "Page 23". A subclass that does not override LoadFields keeps "Page 18".
        If Me.GetType().ToString() = "ICFMR.Page23ReportRunner" Then
            txtFooter.Text = txtFooter.Text.Replace("Page 18", "Page 23")
        End If

    End Sub

    ''' <summary>
    ''' The results of FillReport are not checked. A failed query shows only its message box, and
    ''' the report is still bound to whatever the DataSet holds and returned.
    ''' </summary>
    Public Overridable Function Load() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim myReport As New ICFMRReports.ICFMR_Rpt_Page23
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter

        If DeleteTable(cmd) = True Then
            ' In blank-database mode the second detail section is shown and the first is hidden;
            ' otherwise the reverse, so exactly one of the two is visible.
            If BlnAccessBlankDB Then
                myReport.DetailSection1.SectionFormat.EnableSuppress = True
                myReport.DetailSection2.SectionFormat.EnableSuppress = False
            Else
                myReport.DetailSection1.SectionFormat.EnableSuppress = False
                myReport.DetailSection2.SectionFormat.EnableSuppress = True
            End If
            Dim reportDataset As New DataSet
            If BlnAccessBlankDB Then
                ' Replace changes only the outer SELECT, because the subqueries start with
                ' "(Select Val(". The query becomes "SELECT TOP 1 Pg23_refGroupNo, ...", and with
                ' the ORDER BY the work table holds only the lowest group number.
                FillReport(cmd, adapter, reportDataset, _FillTableQuery.Replace("SELECT Pg23_refGroupNo", "SELECT TOP 1 Pg23_refGroupNo"))
            Else
                FillReport(cmd, adapter, reportDataset, _FillTableQuery)
            End If

            ' Must follow the fill query, because it reads the table that query just created.
            FillReport(cmd, adapter, reportDataset, _SelectTableQuery)

            LoadFields(myReport)

            myReport.SetDataSource(reportDataset)
        End If

        Return myReport
    End Function

    ''' <summary>
    ''' Load reads the backing field, so a value set here is used on the next Load.
    ''' </summary>
    Public Property FillTableQuery() As String
        Get
            Return _FillTableQuery
        End Get
        Set(ByVal Value As String)
            _FillTableQuery = Value
        End Set
    End Property

    Public Property SelectTableQuery() As String
        Get
            Return _SelectTableQuery
        End Get
        Set(ByVal Value As String)
            _SelectTableQuery = Value
        End Set
    End Property

    ''' <summary>
    ''' DeleteTable reads this property and not the field, so a value set here changes which
    ''' statement the drop runs.
    ''' </summary>
    Public Property DropTable() As String
        Get
            Return _DropTable
        End Get
        Set(ByVal Value As String)
            _DropTable = Value
        End Set
    End Property


End Class
