' Stand-in for the sign-in service: the signed-in user's agency, clinic and task levels (no sign-in).
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.LoginController.Interface.BusinessEntities
Imports TALMEBEX.LoginController.Interface.Services
Imports TALMEBEX.Services.ClinicServices.Security

''' <summary>The signed-in user from the User, Access and TaskLevel tables.</summary>
Public Class LoginStandIn
    Implements ILoginService

    Private ReadOnly _data As DataSet = ClinicServerData.SharedData

    Public Function GetUserApplicationSetting() As cUserApplicationSetting Implements ILoginService.GetUserApplicationSetting
        Dim user As DataRow = _data.Tables("User").Rows(0)
        Return New cUserApplicationSetting With {.LAID = CType(user("LAID"), Guid), .ClinicID = CType(user("ClinicID"), Guid)}
    End Function

    Public Function GetAccess(ByVal task As String, ByVal laId As Guid, ByVal clinicId As Guid) As IUnitAccess Implements ILoginService.GetAccess
        For Each row As DataRow In _data.Tables("Access").Rows
            If CStr(row("Task")) = task AndAlso row("LAID").Equals(laId) AndAlso row("ClinicID").Equals(clinicId) Then
                Return New UnitAccess(CType([Enum].Parse(GetType(Level), CStr(row("Level"))), Level))
            End If
        Next
        Return New UnitAccess(Level.None)
    End Function

    Public Function GetSecurityLevel(ByVal task As String) As SecurityLevel Implements ILoginService.GetSecurityLevel
        For Each row As DataRow In _data.Tables("TaskLevel").Rows
            If CStr(row("Task")) = task Then Return CType([Enum].Parse(GetType(SecurityLevel), CStr(row("Level"))), SecurityLevel)
        Next
        Return SecurityLevel.None
    End Function
End Class
