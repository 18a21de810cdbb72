Imports System.Reflection

''' <summary>
''' Page 1 (facility data) on its own copy of the cost-report template, opened through
''' clsCommonFunction.con as the program opens a report.
''' </summary>
Public Class Page1Tests
    Implements IDisposable

    Private ReadOnly mStrFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
    Private ReadOnly mPage As ICFMR_Page1

    Public Sub New()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "AccessDB.mdb"), mStrFile)
        Func_Value("update Page1 set Pg1_FacilityName = 'Oak Grove Home', Pg1_Phone = '(225) 555-0100', " &
                   "Pg1_TypeOfControl = 'Partnership', Pg1_PeriodForm = '2024-07-01 00:00:00', Pg1_PeriodTo = '2025-06-30 00:00:00'")
        clsCommonFunction.con.Close()
        clsCommonFunction.con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mStrFile
        clsCommonFunction.con.Open()
        clsCommonFunction.DataFileOpen = True
        mPage = New ICFMR_Page1(800, 600)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mPage.Dispose()
        clsCommonFunction.con.Close()
        clsCommonFunction.DataFileOpen = False
        clsCommonFunction.CurrentDataSelected = Nothing
        File.Delete(mStrFile)
    End Sub

    ''' <summary>Reads (or seeds) the copy directly, beside the program's own connection.</summary>
    Private Function Func_Value(ByVal strSql As String) As Object
        Using objCon As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & mStrFile)
            objCon.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(strSql, objCon).ExecuteScalar()
        End Using
    End Function

    ''' <summary>Types the text into the box and leaves it.</summary>
    Private Shared Sub Sub_TypeAndLeave(ByVal ctl As Control, ByVal strText As String)
        ctl.Text = strText
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Page_IsFilledFromPage1AndSavesWhatIsTyped()
        Assert.False(mPage.Txtfacilityname.Enabled)
        mPage.dataselected()
        Assert.True(mPage.Txtfacilityname.Enabled)
        Assert.Equal("Oak Grove Home", mPage.Txtfacilityname.Text)
        Assert.Equal("(225) 555-0100", mPage.mskPhone.CtlText)
        Assert.True(mPage.Chkpartnership.Checked)
        Assert.True(mPage.Chkdatefrom.Checked)
        Assert.Equal(New Date(2024, 7, 1), mPage.Dtpfrom.Value.Date)
        Assert.Equal(New Date(2025, 6, 30), mPage.Dtpto.Value.Date)
        Assert.Equal("_____-____", mPage.mskZip.CtlText)

        mPage.Txtcity.Text = "Baton Rouge"
        Assert.Equal("Baton Rouge", Func_Value("select Pg1_City from Page1"))
        Sub_TypeAndLeave(mPage.TxtICFVN, " 1234567 ")
        Assert.Equal("1234567", Func_Value("select Pg1_ICFMRVendorNo from Page1"))
        Sub_TypeAndLeave(mPage.mskZip, "70802")
        Assert.Equal("70802-____", Func_Value("select Pg1_ZipCode from Page1"))
    End Sub

    <Fact>
    Public Sub FaxZipAndEmail_AreSavedOnlyWhenWellFormedOrEmpty()
        mPage.dataselected()
        Sub_TypeAndLeave(mPage.mskFax, "(225) 555-01")
        Sub_TypeAndLeave(mPage.mskZip, "7080")
        Sub_TypeAndLeave(mPage.Txtemailid, "office at oakgrove")
        Assert.Equal(DBNull.Value, Func_Value("select Pg1_Fax from Page1"))
        Assert.Equal(DBNull.Value, Func_Value("select Pg1_ZipCode from Page1"))
        Assert.Equal(DBNull.Value, Func_Value("select Pg1_Email from Page1"))

        Sub_TypeAndLeave(mPage.mskFax, "(225) 555-0101")
        Sub_TypeAndLeave(mPage.Txtemailid, "office@oakgrove.org")
        Assert.Equal("(225) 555-0101", Func_Value("select Pg1_Fax from Page1"))
        Assert.Equal("office@oakgrove.org", Func_Value("select Pg1_Email from Page1"))
        Sub_TypeAndLeave(mPage.Txtemailid, "")
        Assert.Equal("", Func_Value("select Pg1_Email from Page1"))
    End Sub

    <Fact>
    Public Sub DateBoxes_SaveThePickersDateWhileCheckedAndNullWhenUnchecked()
        mPage.dataselected()
        mPage.Dtpfrom.Value = New Date(2024, 1, 1)
        Assert.Equal(New Date(2024, 1, 1), CDate(Func_Value("select Pg1_PeriodForm from Page1")))
        mPage.Chkdatefrom.Checked = False
        Assert.Equal(DBNull.Value, Func_Value("select Pg1_PeriodForm from Page1"))

        mPage.Dtpdatecmp.Value = New Date(2025, 9, 15)
        Assert.Equal(DBNull.Value, Func_Value("select Pg1_DeteCompleted from Page1"))
        mPage.Chkdate2.Checked = True
        mPage.Dtpdatecmp.Value = New Date(2025, 9, 16)
        Assert.Equal(New Date(2025, 9, 16), CDate(Func_Value("select Pg1_DeteCompleted from Page1")))
    End Sub

    <Fact>
    Public Sub Save_IsDroppedOnceAnotherReportIsOpen()
        mPage.dataselected()
        clsCommonFunction.CurrentDataSelected = "7654321_06-30-2006"
        Sub_TypeAndLeave(mPage.Txtcity, "Baton Rouge")
        Assert.Equal(DBNull.Value, Func_Value("select Pg1_City from Page1"))
    End Sub

    <Fact>
    Public Sub TypeOfControl_IsTheOneBoxChecked()
        mPage.dataselected()
        mPage.Chkgother.Checked = True
        Assert.False(mPage.Chkpartnership.Checked)
        Assert.Equal("Other governmental", Func_Value("select Pg1_TypeOfControl from Page1"))
        mPage.Chkgother.Checked = False
        Assert.Equal(DBNull.Value, Func_Value("select Pg1_TypeOfControl from Page1"))
    End Sub
End Class
