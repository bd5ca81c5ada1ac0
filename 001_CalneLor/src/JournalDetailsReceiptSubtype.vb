''' <summary>
''' Turns a journal detail field number into a readable label for the receipt subtype and writes the
''' label back through the ByRef BiField, so the caller sees it in place. The mode picks one table
''' of labels and the value picks the entry. A field other than 20, an unknown mode or an unlisted
''' value leaves BiField as it came in.
''' </summary>
Public Class JournalDetailsReceiptSubtype

    ''' <summary>
    ''' Only field 20 is relabelled, and the label is chosen by the value rather than the field
    ''' number. BiValue itself stays unchanged.
    ''' </summary>
    Public Sub BonInfo(ByRef BiMode As Integer, ByRef BiField As String, ByRef BiValue As String)

        ' Values not listed for a mode leave the field as its number, for example 24 or 40 to 42
        ' in mode 5. Unknown modes change nothing.
        Select Case BiMode
            Case 3
                ' BiField is a String compared with a number, so it is converted to a number
                ' first; a non-numeric field throws InvalidCastException.
                If BiField = 20 Then
                    ' At most one line can match, because every test reads BiValue, which is never
                    ' reassigned.
                    If Val(BiValue) = 0 Then BiField = "Standard"
                    ' Val reads only the leading number of BiValue, so "2 items" counts as 2 and a
                    ' decimal such as "1.5" matches no label. An empty or non-numeric value counts
                    ' as 0 and becomes "Standard".
                    If Val(BiValue) = 1 Then BiField = "RA/PO"
                    If Val(BiValue) = 2 Then BiField = "Media move"
                    If Val(BiValue) = 3 Then BiField = "Deposit invoice GC"
                    If Val(BiValue) = 4 Then BiField = "Deposit invoice order"
                    ' 98 is the only label above 4 in this mode, so values 5 to 97 leave the field
                    ' as "20".
                    If Val(BiValue) = 98 Then BiField = "Tisch-0-Rechnung"
                End If
            ' As in mode 3, an empty BiValue reads as 0 here and picks the first label.
            Case 4
                ' Once relabelled, BiField is no longer numeric. Calling again with the same
                ' variables therefore reaches this comparison with text such as "Default" and
                ' throws.
                If BiField = 20 Then
                    If Val(BiValue) = 0 Then BiField = "Default, intermediate table calculation"
                    ' This label ends with a space, which the caller receives as it stands.
                    If Val(BiValue) = 1 Then BiField = "Interim invoice direct sales "
                    If Val(BiValue) = 2 Then BiField = "Info customer memory with invoice"
                    If Val(BiValue) = 3 Then BiField = "Info customer memory with delivery note"
                End If
            ' Mode 5 has no label for 0, so an empty or zero BiValue leaves the field as "20"
            ' instead of picking a default.
            Case 5
                If BiField = 20 Then
                    If Val(BiValue) = 1 Then BiField = "Split"
                    If Val(BiValue) = 2 Then BiField = "MID decl. receipt"
                    If Val(BiValue) = 3 Then BiField = "Incoming/outgoing payment"
                    If Val(BiValue) = 4 Then BiField = "Media move"
                    If Val(BiValue) = 5 Then BiField = "canceled receipt"
                    If Val(BiValue) = 6 Then BiField = "GC detour"
                    If Val(BiValue) = 7 Then BiField = "hold an fire group"
                    If Val(BiValue) = 8 Then BiField = "Sign on/off (since 2.81a)"
                    If Val(BiValue) = 9 Then BiField = "EFT info rec."
                    If Val(BiValue) = 10 Then BiField = "Loyalty"
                    If Val(BiValue) = 11 Then BiField = "Begin shift"
                    If Val(BiValue) = 12 Then BiField = "Finish shift"
                    If Val(BiValue) = 13 Then BiField = "GC transfer"
                    If Val(BiValue) = 14 Then BiField = "Retroactive modifier"
                    If Val(BiValue) = 15 Then BiField = "Canceled order"
                    If Val(BiValue) = 16 Then BiField = "No sales"
                    If Val(BiValue) = 17 Then BiField = "Void receipt"
                    If Val(BiValue) = 18 Then BiField = "Order factor"
                    If Val(BiValue) = 19 Then BiField = "Petty Cash"
                    If Val(BiValue) = 20 Then BiField = "Changes to bookings done by script"
                    If Val(BiValue) = 21 Then BiField = "Created by script"
                    If Val(BiValue) = 22 Then BiField = "Fiscal report"
                    If Val(BiValue) = 23 Then BiField = "print competence text"
                    If Val(BiValue) = 25 Then BiField = "Deleted GC"
                    If Val(BiValue) = 26 Then BiField = "Credit account"
                    If Val(BiValue) = 27 Then BiField = "Script info: Media"
                    If Val(BiValue) = 28 Then BiField = "Lost dispenser booking"
                    If Val(BiValue) = 29 Then BiField = "Lost GC order"
                    If Val(BiValue) = 30 Then BiField = "End fiscal transaction"
                    If Val(BiValue) = 31 Then BiField = "End orphaned fiscal transaction"
                    If Val(BiValue) = 32 Then BiField = "Tip payment"
                    If Val(BiValue) = 33 Then BiField = "Deleted customer memory on invoice"
                    If Val(BiValue) = 34 Then BiField = "Deleted customer memory on delivery note"
                    If Val(BiValue) = 35 Then BiField = "Script info: discard receipt"
                    If Val(BiValue) = 36 Then BiField = "Script info: Delete balance 0 GC"
                    If Val(BiValue) = 37 Then BiField = "Discarded pre-order"
                    If Val(BiValue) = 38 Then BiField = "Deleted pre-order"
                    If Val(BiValue) = 39 Then BiField = "Scales receipt"
                    If Val(BiValue) = 43 Then BiField = "EFT-receipt"
                End If
            ' Mode 6 labels only values 1 to 3, so 0, an empty value and anything above 3 keep the
            ' number.
            Case 6
                If BiField = 20 Then
                    If Val(BiValue) = 1 Then BiField = "Split from GC"
                    If Val(BiValue) = 2 Then BiField = "Split to GC"
                    If Val(BiValue) = 3 Then BiField = "Split to invoice for GC"
                End If
            ' Modes 129 and 130 use the same two labels.
            Case 129
                If BiField = 20 Then
                    If Val(BiValue) = 0 Then BiField = "Default"
                    If Val(BiValue) = 1 Then BiField = "Converted"
                End If
            Case 130
                If BiField = 20 Then
                    If Val(BiValue) = 0 Then BiField = "Default"
                    If Val(BiValue) = 1 Then BiField = "Converted"
                End If
            ' Other modes do no work. BiMode is only read, even though it is passed ByRef.
            Case Else

        End Select

    End Sub

End Class
