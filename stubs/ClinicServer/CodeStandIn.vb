' Stand-in for the code service: code descriptions from the Code table.
Imports TALMEBEX.CodeController.Interface.Services

''' <summary>Descriptions of codes by code type; String.Empty for an unknown code.</summary>
Public Class CodeStandIn
    Implements ICodeService

    Private ReadOnly _data As DataSet = ClinicServerData.SharedData

    Public Function GetCodeDescription(ByVal codeType As Integer, ByVal code As String) As String Implements ICodeService.GetCodeDescription
        For Each row As DataRow In _data.Tables("Code").Rows
            If CInt(row("CodeType")) = codeType AndAlso CStr(row("Code")) = code Then Return CStr(row("Description"))
        Next
        Return String.Empty
    End Function
End Class
