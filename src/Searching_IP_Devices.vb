''' <summary>
''' Declares a sealed class whose body here defines no members or behaviour.
''' </summary>
Public NotInheritable Class Searching_IP_Devices

End Class
