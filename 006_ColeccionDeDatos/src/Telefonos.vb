' A typed List of Telefono entries that adds no members of its own.
Imports System.Collections.Generic

Public Class Telefonos
    Inherits List(Of Telefono)

End Class
