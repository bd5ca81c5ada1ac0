Public Class JournalDetailsInfoReceipt

    ''' <summary>
    ''' Relabels the field number in place according to the info record mode; the value is never
    ''' changed. Modes 15, 16, 18, 19 and unknown modes leave the field as it was.
    ''' </summary>
    Public Sub InfoRecord1(ByRef IR1Mode As Integer, ByRef IR1Field As String, ByRef IR1Value As String)

        'Case 1, "Info record 1 head and -end" 'Kopf: Umsatz, Ausgangstisch, Tisch-Bediener, Ziel-Tisch, 

        'Case 2, "Info record 1 rec. sign off"

        'Case 3, "Info record 1 incomming/outgoing ,payment" 'Kopf: Ein-/Ausgang

        'Case 4, "Info record 1 detail for mid decl. receipt"

        'Case 5, "Info record 1 detail for GC"

        'Case 6, "Info record 1 for amount of GC receipt"

        'Case 7, "Info record 1 detail for unlock of group" 'Kopf: von (Startgruppe):, bis (Endgruppe):

        'Case 8, "Info record 1 detail for sign on/off"

        'Case 9, "Info record 1 detail for EFT info record" 'Kopf: Zusatzinfo 1: , Zusatzinfo 2: , 

        'Case 10, "Info record 1 detail for media transfer"

        'Case 11, "Info record 1 detail for auto discount"

        'Case 12, "Info record 1 detail for delete rec."

        'Case 13, "Info record1 detail for retroactive modifier"

        'Case 14, "Info record 1 detail for modifier"

        'Case 15, "Info record 1 detail for keys"

        'Case 16, "Info record 1 arrang. definition"

        'Case 17, "Info record 1 sign off for various reasons"

        'Case 18, "Info record1 D info engine"

        'Case 19, "Info record 1 for counter"

        'Case 20, "Info record 1 detail for petty cash"


        Select Case IR1Mode
            ' Once a label is assigned, Val of the label text is 0, so the following If lines in
            ' the same case cannot overwrite it. Field numbers not listed, such as field 1, stay
            ' numeric.
            Case 1
                ' Val reads only leading digits, so "2abc" is also treated as field 2.
                If Val(IR1Field) = 2 Then IR1Field = "Ausgangstisch:"
                If Val(IR1Field) = 3 Then IR1Field = "Bediener (Besitzer) Ausgangstisch:"
                If Val(IR1Field) = 4 Then IR1Field = "Bediener (Besitzer) Zieltisch:"
            Case 2
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 3
                If Val(IR1Field) = 2 Then IR1Field = "Ein-/Auszahlung Nr.:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 4
                If Val(IR1Field) = 2 Then IR1Field = "Ausgangs-Finanzweg:"
                If Val(IR1Field) = 3 Then IR1Field = "Ziel-Finazweg:"
            Case 5
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 6
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 7
                If Val(IR1Field) = 2 Then IR1Field = "von (Startgruppe):"
                If Val(IR1Field) = 3 Then IR1Field = "bis (Endgruppe):"
            Case 8
                If Val(IR1Field) = 2 Then IR1Field = "Personalnummer:"
                If Val(IR1Field) = 3 Then IR1Field = "An/Abmeldegrund Nr.:"
            Case 9
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 10
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 11
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 12
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 13
                If Val(IR1Field) = 2 Then IR1Field = "Zielbediener:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case 14
                If Val(IR1Field) = 2 Then IR1Field = "Modifier Nr.:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
                ' Only mode 14 labels field 5.
                If Val(IR1Field) = 5 Then IR1Field = "Bitset der aktiven Modifier:"
            ' Mode 17 labels field 2 only.
            Case 17
                If Val(IR1Field) = 2 Then IR1Field = "Storno Typ:"
            Case 20
                If Val(IR1Field) = 2 Then IR1Field = "Zusatzinfo 1:"
                If Val(IR1Field) = 3 Then IR1Field = "Zusatzinfo 2:"
            Case Else
        End Select


    End Sub

End Class
