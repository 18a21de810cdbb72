''' <summary>
''' Page 2, statistical data: the one row of table Page2. Schedule F (page 19) divides by its total
''' client days.
''' </summary>
Public Class ICFMR_Page2
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page2")
        mBlnOneRow = True
        mStrCaptions.Add("Pg2_TotClientDaysPaidAndPayable", "Total client days paid and payable")
        mStrCaptions.Add("Pg2_LicencedCapAtEnd", "Licensed capacity at end of period")
        mStrCaptions.Add("Pg2_ClientsInFacilityAtEnd", "Clients in facility at end of period")
        mStrCaptions.Add("Pg2_MedicaidClientDays", "Medicaid client days")
    End Sub

    Public Sub Show_FormData()
        Show_GridData()
    End Sub

    Public Sub dataselected()
        Show_GridData()
    End Sub
End Class
