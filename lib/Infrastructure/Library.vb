Imports TALMEBEX.Infrastructure.Interface.Services

Namespace Infrastructure.Library

    ''' <summary>The registry of entity translators.</summary>
    Public Class EntityTranslatorService
        Implements IEntityTranslatorService

        ''' <summary>
        ''' Kept in registration order; the same translator may be registered more than once.
        ''' </summary>
        Private ReadOnly _translators As New List(Of IEntityTranslator)

        Public Sub RegisterEntityTranslator(ByVal translator As IEntityTranslator) Implements IEntityTranslatorService.RegisterEntityTranslator
            _translators.Add(translator)
        End Sub

        ''' <summary>Translates with the registered translator that handles the pair of types.</summary>
        Public Function Translate(Of T)(ByVal source As Object) As T Implements IEntityTranslatorService.Translate
            ' Find returns the first match, so an earlier translator wins when two handle the same
            ' pair of types; a Nothing source fails at source.GetType() before any look-up.
            Dim translator As IEntityTranslator = _translators.Find(Function(x) x.CanTranslate(GetType(T), source.GetType()))
            If translator Is Nothing Then
                Throw New InvalidOperationException("No translator from " & source.GetType().FullName & " to " & GetType(T).FullName & " is registered.")
            End If
            ' The service passes itself in so a translator can translate nested parts, as the
            ' search DataSet translator does for each row.
            Return CType(translator.Translate(Me, GetType(T), source), T)
        End Function
    End Class

End Namespace
