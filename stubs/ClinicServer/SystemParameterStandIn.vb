' Stand-in for the system parameter service: named values from the Parameter table.
Imports TALMEBEX.SystemParameterController.Interface.BusinessEntities
Imports TALMEBEX.SystemParameterController.Interface.Services

''' <summary>System parameters by name; Nothing for an unknown name.</summary>
Public Class SystemParameterStandIn
    Implements ISystemParameterService

    Private ReadOnly _data As DataSet = ClinicServerData.SharedData

    Public Function GetSystemParameter(ByVal name As String) As cSystemParameter Implements ISystemParameterService.GetSystemParameter
        For Each row As DataRow In _data.Tables("Parameter").Rows
            If CStr(row("Name")) = name Then
                Dim parameter As New cSystemParameter
                If Not row.IsNull("IntegerValue") Then parameter.IntegerValue = CInt(row("IntegerValue"))
                If Not row.IsNull("CharacterValue") Then parameter.CharacterValue = CStr(row("CharacterValue"))
                Return parameter
            End If
        Next
        Return Nothing
    End Function
End Class
