''' <summary>
''' Small helpers shared by the protocol classes and the pages. Being module members, they are
''' called both as Utils.Name and as plain Name.
''' </summary>
Module Utils

    ''' <summary>
    ''' Two upper-case hex digits for a byte value: 10 gives "0A", 255 gives "FF". Only the low
    ''' byte is kept.
    ''' </summary>
    Public Function CharToHex(ByVal Value As Integer) As String
        CharToHex = Right("0" & Hex(Value), 2)
    End Function

    ''' <summary>
    ''' Four upper-case hex digits for a 16-bit value: 489 gives "01E9". The EEPROM files read
    ''' these four characters back as the address.
    ''' </summary>
    Public Function IntToHex(ByVal Value As Integer) As String
        IntToHex = Right("000" & Hex(Value), 4)
    End Function

    ''' <summary>
    ''' Val("&amp;H....") gives four hex digits as a signed 16-bit number, so &amp;HFFFF comes back
    ''' as -1. This returns the same 16 bits as 0 to 65535.
    ''' </summary>
    Public Function IntToUInt(ByVal Value As Integer) As UShort
        IntToUInt = CUShort(Value And &HFFFF)
    End Function

    ''' <summary>
    ''' Appends Text to the end of RichText in the given colour, alignment and font, and leaves the
    ''' caret after it.
    ''' </summary>
    Public Sub AddRichText(ByVal RichText As RichTextBox, ByVal Text As String, ByVal TextColour As Color, _
                           ByVal Alignment As HorizontalAlignment, ByVal FontName As String, _
                           ByVal Style As FontStyle, ByVal Size As Single)
        Dim Start As Integer = RichText.TextLength

        RichText.AppendText(Text)
        RichText.Select(Start, RichText.TextLength - Start)
        RichText.SelectionColor = TextColour
        RichText.SelectionAlignment = Alignment
        RichText.SelectionFont = New Font(FontName, Size, Style)
        RichText.Select(RichText.TextLength, 0)
    End Sub

End Module
