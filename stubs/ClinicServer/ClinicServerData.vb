' Stand-in for the clinic server's database: the one data file shipped beside this assembly.

''' <summary>Loads ClinicServerData.xml from the folder of this assembly.</summary>
Public NotInheritable Class ClinicServerData
    Private Shared _shared As DataSet
    Private Shared ReadOnly _lock As New Object

    Private Sub New()
    End Sub

    ''' <summary>The data file, loaded once; every stand-in reads it.</summary>
    Public Shared ReadOnly Property SharedData As DataSet
        Get
            SyncLock _lock
                If _shared Is Nothing Then _shared = Load()
                Return _shared
            End SyncLock
        End Get
    End Property

    Private Shared Function Load() As DataSet
        Dim folder As String = Path.GetDirectoryName(GetType(ClinicServerData).Assembly.Location)
        Dim data As New DataSet
        data.ReadXml(Path.Combine(folder, "ClinicServerData.xml"), XmlReadMode.ReadSchema)
        Return data
    End Function
End Class
