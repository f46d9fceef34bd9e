''' <summary>
''' Declares the AlertForm class, whose body defines no members.
''' </summary>
Public Class AlertForm

End Class
