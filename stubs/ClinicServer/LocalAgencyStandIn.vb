' Stand-in for the local agency service: the signed-in user's agencies and their clinics.
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.LAClinicCountiesController.Interface.BusinessEntities
Imports TALMEBEX.LAClinicCountiesController.Interface.Services

''' <summary>
''' Every agency of the Agency table, each with its rows of the Clinic table. The blank agency
''' that addBlank puts first holds one blank clinic, so a clinic list bound to it has its blank
''' entry too.
''' </summary>
Public Class LocalAgencyStandIn
    Implements ILocalAgencyService

    Private ReadOnly _data As DataSet = ClinicServerData.SharedData

    Public Function GetMyLocalAgencies(ByVal addBlank As Boolean) As ClientList(Of cLocalAgency) Implements ILocalAgencyService.GetMyLocalAgencies
        Dim agencies As New ClientList(Of cLocalAgency)
        If addBlank Then
            agencies.Add(New cLocalAgency)
            agencies(0).cClinicListList.Add(New cClinicList)
        End If
        For Each row As DataRow In _data.Tables("Agency").Rows
            Dim agency As New cLocalAgency With {.ID = CType(row("ID"), Guid), .LANumberInString = CStr(row("LANumber"))}
            For Each clinic As DataRow In _data.Tables("Clinic").Rows
                If clinic("AgencyID").Equals(row("ID")) Then
                    agency.cClinicListList.Add(New cClinicList With {.ID = CType(clinic("ID"), Guid), .Clinicnumberinstring = CStr(clinic("ClinicNumber"))})
                End If
            Next
            agencies.Add(agency)
        Next
        Return agencies
    End Function
End Class
