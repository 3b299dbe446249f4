''' <summary>
''' Subclass of C1.Data.RemoteDataService that adds no members of its own.
''' </summary>
Public Class RemoteService
    Inherits C1.Data.RemoteDataService
End Class
