' Stand-in for the error message service: message texts from the Message table.
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.Services

''' <summary>A new message on every call; an unknown number gives an empty text.</summary>
Public Class ErrorMessageStandIn
    Implements IErrorMessageService

    Private ReadOnly _data As DataSet = ClinicServerData.SharedData

    Public Function GetErrorMessage(ByVal number As Integer) As cErrorMessage Implements IErrorMessageService.GetErrorMessage
        Dim message As New cErrorMessage With {.PublicErrorDc = String.Empty}
        For Each row As DataRow In _data.Tables("Message").Rows
            If CInt(row("Number")) = number Then message.PublicErrorDc = CStr(row("Text"))
        Next
        Return message
    End Function
End Class
