Namespace Model.Exceptions

''' <summary>
''' The part of the program where a reported error occurred. Other values are stored as given.
''' </summary>
Public Enum EXC_Services
    Development = 0
End Enum

End Namespace
