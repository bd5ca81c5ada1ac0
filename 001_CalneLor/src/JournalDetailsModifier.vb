Public Class JournalDetailsModifier

    ''' <summary>
    ''' Bit positions count from 1 at the least significant bit of the last digit: "05" gives "Mod.
    ''' 1, Mod. 3". Empty input returns "", and a non-hex character throws FormatException.
    ''' </summary>
    Public Function hexStringToModifierInfo(hexString As String) As String
        ' Convert hex string to array of individual hex digits
        ' and convert each hex digit to 4 binary digits
        ' and un-sparse the bits.

        Dim s = New System.Text.StringBuilder()
        For Each c As Char In hexString
            s.Append(Convert.ToString(Convert.ToInt32(c, 16), 2).PadLeft(4, "0"))
        Next
        Dim binaryString As String = s.ToString()

        ' Determine which of the bit positions are active.
        Dim bitValue As Integer = 0
        Dim mods As String = ""
        For i As Integer = binaryString.Length - 1 To 0 Step -1 'Start with LSB
            bitValue = bitValue + 1
            Dim c1 As String = binaryString.Substring(i, 1)
            If c1 = "1" Then
                mods = mods & "Mod. " & bitValue.ToString() & ", "
            End If
        Next
        If mods.Length > 2 Then mods = mods.Substring(0, mods.Length - 2)

        Return mods
    End Function
End Class
