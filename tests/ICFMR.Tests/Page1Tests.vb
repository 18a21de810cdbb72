''' <summary>
''' Page 1 (facility data) on its own copy of the cost-report template, opened through
''' clsCommonFunction.con as the program opens a report.
''' </summary>
Public Class Page1Tests
    Inherits TestSupport

    ''' <summary>
    ''' Built once per test by the constructor, so each test drives a fresh page on the fresh
    ''' provider copy that OpenNewProvider opens for it.
    ''' </summary>
    Private ReadOnly mPage As ICFMR_Page1

    Public Sub New()
        OpenNewProvider()
        ' These seeds are what dataselected must show: "Partnership" should tick Chkpartnership,
        ' and the stored start date should check Chkdatefrom and set Dtpfrom.
        Sql("update Page1 set Pg1_FacilityName = 'Oak Grove Home', Pg1_Phone = '(225) 555-0100', " &
            "Pg1_TypeOfControl = 'Partnership', Pg1_PeriodForm = '2024-07-01 00:00:00', Pg1_PeriodTo = '2025-06-30 00:00:00'")
        mPage = New ICFMR_Page1(800, 600)
        lstPages.Add(mPage)
    End Sub

    <Fact>
    Public Sub Page_IsFilledFromPage1AndSavesWhatIsTyped()
        ' The boxes stay disabled until dataselected fills the page.
        Assert.False(mPage.Txtfacilityname.Enabled)
        mPage.dataselected()
        Assert.True(mPage.Txtfacilityname.Enabled)
        Assert.Equal("Oak Grove Home", mPage.Txtfacilityname.Text)
        Assert.Equal("(225) 555-0100", mPage.mskPhone.CtlText)
        Assert.True(mPage.Chkpartnership.Checked)
        Assert.True(mPage.Chkdatefrom.Checked)
        Assert.Equal(New Date(2024, 7, 1), mPage.Dtpfrom.Value.Date)
        Assert.Equal(New Date(2025, 6, 30), mPage.Dtpto.Value.Date)
        ' Page1 has no zip, so the mask shows only its empty five-and-four pattern.
        Assert.Equal("_____-____", mPage.mskZip.CtlText)

        ' Setting Text alone, with no leave, already writes Pg1_City, unlike the boxes below,
        ' which are saved through TypeAndLeave.
        mPage.Txtcity.Text = "Baton Rouge"
        Assert.Equal("Baton Rouge", Sql("select Pg1_City from Page1"))
        ' Surrounding spaces are trimmed before the save.
        TypeAndLeave(mPage.TxtICFVN, " 1234567 ")
        Assert.Equal("1234567", Sql("select Pg1_ICFMRVendorNo from Page1"))
        ' Only five of the nine digits are typed, so the mask's blanks are stored with them.
        TypeAndLeave(mPage.mskZip, "70802")
        Assert.Equal("70802-____", Sql("select Pg1_ZipCode from Page1"))
    End Sub

    <Fact>
    Public Sub FaxZipAndEmail_AreSavedOnlyWhenWellFormedOrEmpty()
        mPage.dataselected()
        ' The fax lacks two digits, the zip lacks one, and the e-mail has no "@", so none of them
        ' is saved and all three columns stay null.
        TypeAndLeave(mPage.mskFax, "(225) 555-01")
        TypeAndLeave(mPage.mskZip, "7080")
        TypeAndLeave(mPage.Txtemailid, "office at oakgrove")
        Assert.Equal(DBNull.Value, Sql("select Pg1_Fax from Page1"))
        Assert.Equal(DBNull.Value, Sql("select Pg1_ZipCode from Page1"))
        Assert.Equal(DBNull.Value, Sql("select Pg1_Email from Page1"))

        TypeAndLeave(mPage.mskFax, "(225) 555-0101")
        TypeAndLeave(mPage.Txtemailid, "office@oakgrove.org")
        Assert.Equal("(225) 555-0101", Sql("select Pg1_Fax from Page1"))
        Assert.Equal("office@oakgrove.org", Sql("select Pg1_Email from Page1"))
        ' A cleared e-mail counts as acceptable and is stored as an empty string, not as null.
        TypeAndLeave(mPage.Txtemailid, "")
        Assert.Equal("", Sql("select Pg1_Email from Page1"))
    End Sub

    <Fact>
    Public Sub DateBoxes_SaveThePickersDateWhileCheckedAndNullWhenUnchecked()
        mPage.dataselected()
        ' Chkdatefrom is already checked from the seeded date, so the picker's change is written
        ' at once.
        mPage.Dtpfrom.Value = New Date(2024, 1, 1)
        Assert.Equal(New Date(2024, 1, 1), CDate(Sql("select Pg1_PeriodForm from Page1")))
        mPage.Chkdatefrom.Checked = False
        Assert.Equal(DBNull.Value, Sql("select Pg1_PeriodForm from Page1"))

        ' Chkdate2 starts unchecked because no completion date is seeded, so this change is not
        ' saved until the box is checked.
        mPage.Dtpdatecmp.Value = New Date(2025, 9, 15)
        Assert.Equal(DBNull.Value, Sql("select Pg1_DeteCompleted from Page1"))
        mPage.Chkdate2.Checked = True
        mPage.Dtpdatecmp.Value = New Date(2025, 9, 16)
        Assert.Equal(New Date(2025, 9, 16), CDate(Sql("select Pg1_DeteCompleted from Page1")))

        ' Checked where the regional settings put the day first, a box saves the picker's date, not
        ' the date with day and month swapped.
        Dim objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under en-GB, 3 Feb 2024 with its day and month swapped would read as 2 Mar, and 5 Sep
        ' 2025 as 9 May.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            mPage.Dtpfrom.Value = New Date(2024, 2, 3)
            mPage.Chkdatefrom.Checked = True
            ' Unchecking and then checking again makes the check itself write the picker's date
            ' under en-GB.
            mPage.Chkdate2.Checked = False
            mPage.Dtpdatecmp.Value = New Date(2025, 9, 5)
            mPage.Chkdate2.Checked = True
        Finally
            ' The culture is restored in Finally so that a failed step does not leave en-GB on the
            ' thread.
            Threading.Thread.CurrentThread.CurrentCulture = objCulture
        End Try
        Assert.Equal(New Date(2024, 2, 3), CDate(Sql("select Pg1_PeriodForm from Page1")))
        Assert.Equal(New Date(2025, 9, 5), CDate(Sql("select Pg1_DeteCompleted from Page1")))
    End Sub

    <Fact>
    Public Sub TypeOfControl_IsTheOneBoxChecked()
        mPage.dataselected()
        ' The type boxes act as a single choice: checking one unchecks Partnership and stores
        ' "Other governmental".
        mPage.Chkgother.Checked = True
        Assert.False(mPage.Chkpartnership.Checked)
        Assert.Equal("Other governmental", Sql("select Pg1_TypeOfControl from Page1"))
        ' With no box left checked, the type of control is stored as null.
        mPage.Chkgother.Checked = False
        Assert.Equal(DBNull.Value, Sql("select Pg1_TypeOfControl from Page1"))
    End Sub
End Class
