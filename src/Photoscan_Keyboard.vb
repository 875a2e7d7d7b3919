''' <summary>
''' Declares an empty public class with no fields, members or behaviour.
''' </summary>
Public Class Photoscan_Keyboard
End Class
