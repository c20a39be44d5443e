' Stand-in for the sign-in service's access entry: one task's level at one agency and clinic.
Imports TALMEBEX.Infrastructure.Interface

''' <summary>A user's access to one task at one agency and clinic.</summary>
Public Class UnitAccess
    Implements IUnitAccess

    Private ReadOnly _updateLevel As Level

    Public Sub New(ByVal updateLevel As Level)
        _updateLevel = updateLevel
    End Sub

    Public ReadOnly Property UpdateLevel As Level Implements IUnitAccess.UpdateLevel
        Get
            Return _updateLevel
        End Get
    End Property
End Class
