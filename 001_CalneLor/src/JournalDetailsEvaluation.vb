''' <summary>
''' Turns the numeric record and field codes of one journal entry into readable labels, one field
''' per call. The field TypeNr is shared between calls, so the fields of a record must arrive through the
''' same instance in journal order.
''' </summary>
Public Class JournalDetailsEvaluation
    ''' <summary>
    ''' Lookup tables for the type texts of receipts, info receipts and ECR info records, indexed by
    ''' the code held in TypeNr.
    ''' </summary>
    Dim jnlInfo As New JournalInfos()
    ''' <summary>
    ''' Holds the type code read from an earlier field (receipt type field 6, info receipt field 1,
    ''' ECR info field 1). Later fields of the same record pass it on to the helper classes. On a
    ''' fresh instance it is 0 until one of those fields has been seen.
    ''' </summary>
    Dim TypeNr As Integer

    ''' <summary>
    ''' All three arguments are ByRef and are rewritten in place, so the caller reads the labels
    ''' back from its own variables. Every check below uses Val. Once a code has been replaced by a
    ''' label, Val of that label is 0 and none of the later nonzero field checks in the same branch
    ''' can match. For that to hold, no label may begin with a digit.
    ''' </summary>
    Sub Auswertung(ByRef RecordNr As String, ByRef FieldNr As String, ByRef Value As String)


        ' The 901 to 903 booking identifiers are labelled before the record switch, for every
        ' record type. Because the label gives Val 0, the record-specific field checks leave it
        ' alone. Branches that assign FieldNr unconditionally, such as record 2 or 17, still
        ' overwrite it. Example: record 3 with field 901 gives "Buchungskennung
        ' Kasse/Seriennummer:", and record 2 with field 901 gives "Intern".
        If Val(FieldNr) = 901 Then FieldNr = "Buchungskennung Kasse/Seriennummer:"
        ' Once one of these three checks has set a label, the next check reads Val 0, so a field
        ' code picks up at most one booking label. Val also ignores blanks, so a FieldNr of " 902"
        ' matches as well.
        If Val(FieldNr) = 902 Then FieldNr = "Buchungskennung eindeutige Nummer:"
        If Val(FieldNr) = 903 Then FieldNr = "Buchungskennung Datum/Zeit:"


        ' Val returns a Double and reads only the leading numeric part. A code of "3.0" therefore
        ' selects Case 3, and an empty or non-numeric RecordNr selects Case 0. When a code is
        ' listed under more than one Case, only the first matching Case runs.
        Select Case Val(RecordNr)
            ' Record 0 is the file header. Its field labels are English, while most record labels
            ' further down are German.
            Case 0
                ' This label is set without a condition, so any RecordNr that Val reads as 0 ends
                ' up as "Header". That includes an empty or non-numeric code. The field checks
                ' below read only FieldNr, so they do not depend on where this line stands.
                RecordNr = "Header"
                ' Example: FieldNr "4" becomes "Program ID:". Every later check in this branch
                ' then reads Val 0 and passes the label over.
                If Val(FieldNr) = 1 Then FieldNr = "Data Interface version:"
                If Val(FieldNr) = 2 Then FieldNr = "Date written to file:"
                If Val(FieldNr) = 3 Then FieldNr = "Time written to file:"
                If Val(FieldNr) = 4 Then FieldNr = "Program ID:"
                If Val(FieldNr) = 5 Then FieldNr = "Program name:"
                If Val(FieldNr) = 6 Then FieldNr = "Program version:"
                If Val(FieldNr) = 7 Then FieldNr = "Target application (deprecated):"
                If Val(FieldNr) = 8 Then FieldNr = "ECR type ID:"
                If Val(FieldNr) = 9 Then FieldNr = "ECR type name:"
                If Val(FieldNr) = 10 Then FieldNr = "ECR number:"
                If Val(FieldNr) = 11 Then FieldNr = "ECR name:"
                If Val(FieldNr) = 12 Then FieldNr = "Free text:"
                If Val(FieldNr) = 13 Then FieldNr = "First group / branch number:"
                If Val(FieldNr) = 14 Then FieldNr = "Second group / branch number:"
                If Val(FieldNr) = 15 Then FieldNr = "Third group / branch number:"
                If Val(FieldNr) = 16 Then FieldNr = "Fourth group / branch number:"
                If Val(FieldNr) = 17 Then FieldNr = "Fifth group / branch number:"
                If Val(FieldNr) = 18 Then FieldNr = "ECR inline address:"
                If Val(FieldNr) = 19 Then FieldNr = "ECR connection string:"
                ' A field code that has no line in this branch, such as 20 or 28, stays numeric
                ' and ends as "???" at the end of the method.
                If Val(FieldNr) = 21 Then FieldNr = "Report mode:"
                If Val(FieldNr) = 22 Then FieldNr = "Date:"
                If Val(FieldNr) = 23 Then FieldNr = "Time:"
                If Val(FieldNr) = 24 Then FieldNr = "Mode (A=Add / O=Overwrite):"
                If Val(FieldNr) = 25 Then FieldNr = "Report type:"
                If Val(FieldNr) = 26 Then FieldNr = "Shift report ID:"
                If Val(FieldNr) = 27 Then FieldNr = "Polling flags:"
                If Val(FieldNr) = 31 Then FieldNr = "Physical ECR number:"
                ' Only the label is chosen here. The character set flag itself stays in Value,
                ' which this branch never changes.
                If Val(FieldNr) = 51 Then FieldNr = "Character set (0=ASCI / 1=ANSI)"
                If Val(FieldNr) = 52 Then FieldNr = "Import date:"
                If Val(FieldNr) = 53 Then FieldNr = "Import time:"
                ' The currency fields use a separate range above 1000. Codes 1001, 1101 and 1199
                ' are single codes, while the conversion factors take a whole block.
                If Val(FieldNr) = 1001 Then FieldNr = "Transfer calculation currency:"
                If Val(FieldNr) = 1101 Then FieldNr = "Currency ID:"
                If Val(FieldNr) = 1199 Then FieldNr = "ISO currency code:"
                ' Every field from 1201 to 1299 gets the same label; both bounds are exclusive.
                ' Example: 1250 is labelled, while 1200 and 1300 fall through and end as "???".
                If Val(FieldNr) > 1200 And Val(FieldNr) < 1300 Then FieldNr = "Conversion factor of currency:"

            ' Three record codes share this branch. Each code gets its own record label, but the
            ' field labels are common to all three, and only field 1 tells the header apart from
            ' the two end records.
            Case 1, 11, 25

                ' The record label has to be set before the field 1 check below, because that
                ' check compares the label text rather than the number.
                If Val(RecordNr) = 1 Then RecordNr = "Bon/Rechnungskopf"
                ' Each check reads Val of the current RecordNr. After one code has been replaced
                ' by its label, the other two checks see 0 and skip it.
                If Val(RecordNr) = 11 Then RecordNr = "Bon/Rechnungsende"
                If Val(RecordNr) = 25 Then RecordNr = "Einzel Ende (chronologisch)"

                ' Only the receipt header reports the owning operator. The receipt end and the
                ' chronological single end both report the current operator.
                If Val(FieldNr) = 1 Then
                    ' The comparison is against the exact text assigned above, so the two strings
                    ' must stay identical. If only one of them is renamed, the header falls into
                    ' the Else branch and shows the current operator.
                    If RecordNr = "Bon/Rechnungskopf" Then
                        FieldNr = "Bediener (Besitzer):"
                    Else
                        FieldNr = "Bediener (aktuell):"
                    End If
                End If
                ' Fields 2 to 5 get a fixed label. The table, time and receipt numbers stay in
                ' Value for the caller.
                If Val(FieldNr) = 2 Then FieldNr = "Tisch:"
                If Val(FieldNr) = 3 Then FieldNr = "Datum/Zeit:"
                If Val(FieldNr) = 4 Then FieldNr = "Bonnummer:"
                If Val(FieldNr) = 5 Then FieldNr = "Bonunternummer:"
                ' Field 6 is the only field of this branch that writes TypeNr. A record without a
                ' type field therefore leaves the previous record's type in place for its own
                ' field 20.
                If Val(FieldNr) = 6 Then
                    ' This stores the receipt type for the subtype lookup of field 20, which comes
                    ' later in the same record. Assigning the Double from Val to an Integer rounds
                    ' to the nearest even number ("2.5" gives 2, "3.5" gives 4). A value outside
                    ' the Integer range throws an OverflowException.
                    TypeNr = Val(Value)
                    ' The lookup uses the Integer that has already been converted, so the label
                    ' and the later subtype lookup use the same code. Example: Value "2.5" stores
                    ' 2 and looks up entry 2.
                    FieldNr = "Bontyp: " & jnlInfo.ReceiptTypes(TypeNr)
                End If
                ' Fields 7, 8, 14 and 15 get labels without a trailing colon, unlike the labels
                ' around them.
                If Val(FieldNr) = 7 Then FieldNr = "Chefbediener"
                If Val(FieldNr) = 8 Then FieldNr = "Druck-Format-Shift"
                If Val(FieldNr) = 9 Then FieldNr = "Gastzahl:"
                If Val(FieldNr) = 10 Then FieldNr = "Infotischnummer:"
                If Val(FieldNr) = 11 Then FieldNr = "Haltegruppe Nr.:"
                If Val(FieldNr) = 12 Then FieldNr = "Druckkopiezähler:"
                If Val(FieldNr) = 13 Then
                    ' The prefix is assigned before Value is examined, so field 13 always gives at
                    ' least the prefix. An empty Value reads as 0 and therefore shows "Nein".
                    FieldNr = "Trainingsbuchung: "
                    ' Only 0 and 1 are mapped. Any other value leaves the bare prefix
                    ' "Trainingsbuchung: ".
                    If Val(Value) = 0 Then FieldNr &= "Nein"
                    If Val(Value) = 1 Then FieldNr &= "Ja"
                End If
                If Val(FieldNr) = 14 Then FieldNr = "Gastzahl eingegeben"
                If Val(FieldNr) = 15 Then FieldNr = "Soll in die Rechnungsliste"
                ' In this branch field 16 is labelled "Intern:" with a colon, while record 2 uses
                ' "Intern" without one.
                If Val(FieldNr) = 16 Then FieldNr = "Intern:"

                If Val(FieldNr) = 17 Then
                    ' Example: Value "3" gives "Bedienerstatus: Chefstatus". An empty Value reads
                    ' as 0, which has no entry, so only the prefix remains.
                    FieldNr = "Bedienerstatus: "
                    ' A status outside 1 to 3 leaves only the prefix. The same applies to every
                    ' "prefix plus value text" block below that has no branch for the value.
                    If Val(Value) = 1 Then FieldNr &= "Standard"
                    If Val(Value) = 2 Then FieldNr &= "Autorisierungsbediener angemeldet"
                    If Val(Value) = 3 Then FieldNr &= "Chefstatus"
                End If

                If Val(FieldNr) = 18 Then
                    ' Example: Value "130" appends "Bonstorno", and Value "4" appends
                    ' "Zwischenrechnung". Codes 11 to 128 have no entry here and leave the prefix
                    ' alone.
                    FieldNr = "Verbuchungsmodus: "
                    ' Codes 129 to 131 are the cancellation variants of codes 1 to 3, offset by
                    ' 128.
                    If Val(Value) = 1 Then FieldNr &= "Tischbon"
                    If Val(Value) = 2 Then FieldNr &= "Bon"
                    If Val(Value) = 3 Then FieldNr &= "Rechnung"
                    If Val(Value) = 4 Then FieldNr &= "Zwischenrechnung"
                    If Val(Value) = 5 Then FieldNr &= "Infobon"
                    If Val(Value) = 6 Then FieldNr &= "Separierbon"
                    If Val(Value) = 7 Then FieldNr &= "Vorläufige Rechnung"
                    If Val(Value) = 8 Then FieldNr &= "Abschlußrechnung"
                    If Val(Value) = 9 Then FieldNr &= "Haltegruppenkopiebon"
                    If Val(Value) = 10 Then FieldNr &= "Manuelle Rechnung"
                    If Val(Value) = 129 Then FieldNr &= "Tischbonstorno"
                    If Val(Value) = 130 Then FieldNr &= "Bonstorno"
                    If Val(Value) = 131 Then FieldNr &= "Rechnungsstorno"
                End If

                If Val(FieldNr) = 19 Then
                    ' This list covers more codes than the current booking mode of field 18. Codes
                    ' 11 to 18 and 132 to 135 appear only here.
                    FieldNr = "Vorheriger Bontyp: "
                    If Val(Value) = 1 Then FieldNr &= "Tischbon"
                    If Val(Value) = 2 Then FieldNr &= "Bon"
                    If Val(Value) = 3 Then FieldNr &= "Rechnung"
                    If Val(Value) = 4 Then FieldNr &= "Zwischenrechnung"
                    If Val(Value) = 5 Then FieldNr &= "Infobon"
                    If Val(Value) = 6 Then FieldNr &= "Separierbon"
                    If Val(Value) = 7 Then FieldNr &= "Vorläufige Rechnung"
                    If Val(Value) = 8 Then FieldNr &= "Abschlußrechnung"
                    If Val(Value) = 9 Then FieldNr &= "Haltegruppenkopiebon"
                    If Val(Value) = 10 Then FieldNr &= "Manuelle Rechnung"
                    If Val(Value) = 11 Then FieldNr &= "Kitchen video orders"
                    If Val(Value) = 12 Then FieldNr &= "Print by round"
                    If Val(Value) = 13 Then FieldNr &= "Print by round final"
                    If Val(Value) = 14 Then FieldNr &= "Bestellung"
                    If Val(Value) = 17 Then FieldNr &= "Registrierung starten"
                    If Val(Value) = 18 Then FieldNr &= "Registrierung beenden"
                    If Val(Value) = 129 Then FieldNr &= "Tischbonstorno"
                    If Val(Value) = 130 Then FieldNr &= "Bonstorno"
                    If Val(Value) = 131 Then FieldNr &= "Rechnungsstorno"
                    If Val(Value) = 132 Then FieldNr &= "Rechnungskopie"
                    If Val(Value) = 133 Then FieldNr &= "Proforma-Rechnung"
                    If Val(Value) = 134 Then FieldNr &= "Gutschrift (wie Storno-Bon nur mit positiven Werten)"
                    If Val(Value) = 135 Then FieldNr &= "Gutschrift (wie Storno-Rechnung nur mit positiven Werten)"

                End If

                ' The subtype depends on the receipt type stored in TypeNr by field 6. If field 6 has
                ' not been seen through this instance, TypeNr holds the type of an earlier record, or 0
                ' on a fresh instance.
                If Val(FieldNr) = 20 Then
                    ' A fresh helper is created for each field 20, so nothing the helper holds
                    ' survives the call. Across calls, only TypeNr carries state.
                    Dim JnlReceiptSubtype As New JournalDetailsReceiptSubtype
                    ' FieldNr is passed while it still holds the field code. The prefix is added
                    ' only after the call, so whatever text the call leaves in FieldNr ends up
                    ' behind "Untertyp: ".
                    JnlReceiptSubtype.BonInfo(TypeNr, FieldNr, Value)
                    ' The prefix starts with a letter, so Val of the result is 0. The checks for
                    ' fields 21, 22 and 25 further down therefore leave it alone.
                    FieldNr = "Untertyp: " & FieldNr
                End If

                ' Fields 21 and 22 share the label "Internal:", so the output does not show which
                ' of the two a line came from.
                If Val(FieldNr) = 21 Then FieldNr = "Internal:"
                If Val(FieldNr) = 22 Then FieldNr = "Internal:"

                ' Example: Value "2" gives "Transaction storage type: Customer memory with
                ' delivery note". An empty Value reads as 0 and gives the default text, and values
                ' above 2 leave only the prefix.
                If Val(FieldNr) = 25 Then
                    FieldNr = "Transaction storage type: "
                    If Val(Value) = 0 Then FieldNr &= "Default (table, table 0)"
                    If Val(Value) = 1 Then FieldNr &= "Customer memory with invoice"
                    If Val(Value) = 2 Then FieldNr &= "Customer memory with delivery note"
                End If


            ' Internal records get a fixed label for every field, including the 901 to 903 labels
            ' set above.
            Case 2 'Internas
                ' Both fixed labels start with a letter, so the final "???" check after the switch
                ' keeps them.
                RecordNr = "Intern"
                FieldNr = "Intern"

            ' Articles, their cancellations, copies and corrections share one field layout, so a
            ' single set of field labels serves all fourteen record codes.
            Case 3, 5, 6, 7, 8, 51, 56, 57, 58, 59, 62, 63, 64, 65
                ' Each code gets its own record label even though the field labels below are
                ' shared. The checks test Val of RecordNr, which becomes 0 once a label is set, so
                ' at most one of them assigns.
                If Val(RecordNr) = 3 Then RecordNr = "Artikel"
                If Val(RecordNr) = 5 Then RecordNr = "Storno 1"
                If Val(RecordNr) = 6 Then RecordNr = "Storno 2"
                If Val(RecordNr) = 7 Then RecordNr = "Storno 3"
                If Val(RecordNr) = 8 Then RecordNr = "Storno 4"
                If Val(RecordNr) = 51 Then RecordNr = "Artikelkopie (Menü System)"
                If Val(RecordNr) = 56 Then RecordNr = "Artikelkopie Storno 1"
                If Val(RecordNr) = 57 Then RecordNr = "Artikelkopie Storno 2"
                If Val(RecordNr) = 58 Then RecordNr = "Artikelkopie Storno 3"
                If Val(RecordNr) = 59 Then RecordNr = "Artikelkopie Storno 4"
                If Val(RecordNr) = 62 Then RecordNr = "Korrektur"
                If Val(RecordNr) = 63 Then RecordNr = "Korrektur (French Menu)"
                If Val(RecordNr) = 64 Then RecordNr = "Storno LE"
                If Val(RecordNr) = 65 Then RecordNr = "Storno LE (French Menu)"

                ' Fields 1 to 7 end with a colon and a space. The later fields of this branch end
                ' with the colon alone.
                If Val(FieldNr) = 1 Then FieldNr = "Nummer: "
                If Val(FieldNr) = 2 Then FieldNr = "Faktor: "
                If Val(FieldNr) = 3 Then FieldNr = "Preis: "
                If Val(FieldNr) = 4 Then FieldNr = "Gesamtpreis: "
                If Val(FieldNr) = 5 Then FieldNr = "Preisebene: "

                ' The label is set first. The modifier text in Value is then replaced by its
                ' decoded form. Within this method, this is the only place where Value itself is
                ' rewritten.
                If Val(FieldNr) = 6 Then
                    FieldNr = "Modifier: "
                    ' A new decoder instance is created for each call. No state carries over
                    ' between modifier fields.
                    Dim JnlModifier As New JournalDetailsModifier()
                    ' Value is ByRef, so the caller's own variable now holds the decoded text. The
                    ' later checks in this branch test only FieldNr, whose label gives Val 0, so
                    ' the replaced Value is not looked at again here.
                    Value = JnlModifier.hexStringToModifierInfo(Value)
                End If

                If Val(FieldNr) = 7 Then FieldNr = "Intern: "

                ' Example: Value "3" gives "Zusatztext: Hauptartikel". An empty Value reads as 0
                ' and gives "kein Zusatztext", and values above 3 leave only the prefix.
                If Val(FieldNr) = 8 Then
                    FieldNr = "Zusatztext: "
                    If Val(Value) = 0 Then FieldNr &= "kein Zusatztext"
                    If Val(Value) = 1 Then FieldNr &= "Zusatztext mit eigenem Preis"
                    If Val(Value) = 2 Then FieldNr &= "Zusatztext Pr. beim HauptArt."
                    If Val(Value) = 3 Then FieldNr &= "Hauptartikel"
                End If

                If Val(FieldNr) = 9 Then FieldNr = "Kompetenztext drucken:"
                If Val(FieldNr) = 10 Then FieldNr = "Add On Nummer:"
                If Val(FieldNr) = 11 Then FieldNr = "Journalnummer:"
                If Val(FieldNr) = 12 Then FieldNr = "Platznummer:"
                If Val(FieldNr) = 13 Then FieldNr = "Rezepturfaktor:"
                If Val(FieldNr) = 14 Then FieldNr = "Verkäufer:"
                If Val(FieldNr) = 15 Then FieldNr = "Menü Gruppe:"
                If Val(FieldNr) = 16 Then FieldNr = "Haltegruppe:"
                If Val(FieldNr) = 17 Then FieldNr = "Zusatztext (level):"
                If Val(FieldNr) = 18 Then FieldNr = "Menü ID:"
                ' Fields 19 and 20 share one label, while fields 21 and 22 differ only in the note
                ' in brackets.
                If Val(FieldNr) = 19 Then FieldNr = "Intern (PrintByRound):"
                If Val(FieldNr) = 20 Then FieldNr = "Intern (PrintByRound):"
                If Val(FieldNr) = 21 Then FieldNr = "Intern (sep. Tisch):"
                If Val(FieldNr) = 22 Then FieldNr = "Intern (sep. Platz):"

                ' Example: Value "2" appends "Takeaway Sale". Value 0 has no entry, so an empty
                ' Value leaves only the prefix.
                If Val(FieldNr) = 23 Then
                    FieldNr = "Inhaus-/ Außerhausverkauf: "
                    If Val(Value) = 1 Then FieldNr &= "Inhouse Sale"
                    If Val(Value) = 2 Then FieldNr &= "Takeaway Sale"
                    If Val(Value) = 3 Then FieldNr &= "No Usage"
                End If

                If Val(FieldNr) = 24 Then FieldNr = "Pfandrücknahme:"


            Case 4
                ' Record 4 gets the same label "Korrektur" as record 62 in the article branch, so
                ' the record label alone does not tell the two apart. Only fields 1 and 2 get a
                ' name here.
                RecordNr = "Korrektur"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"
                If Val(FieldNr) = 2 Then FieldNr = "Wert:"


            Case 9, 35
                ' Two record codes share the sum layout. Each gets its own record label, and the
                ' six field labels below are common to both.
                If Val(RecordNr) = 9 Then RecordNr = "Zwischensumme/Summe"
                If Val(RecordNr) = 35 Then RecordNr = "Teilsumme (bei chron. Tischen)"

                If Val(FieldNr) = 1 Then FieldNr = "Summe:"
                ' Value codes 0 and 11 both produce "Total Subtotal".
                If Val(FieldNr) = 2 Then
                    ' Values below 0 or above 17 have no entry and leave only "Typ: ".
                    FieldNr = "Typ: "
                    If Val(Value) = 0 Then FieldNr &= "Total Subtotal"
                    If Val(Value) = 1 Then FieldNr &= "Total Standard"
                    If Val(Value) = 2 Then FieldNr &= "Total Food Stamp"
                    If Val(Value) = 3 Then FieldNr &= "Total Declared"
                    If Val(Value) = 4 Then FieldNr &= "Total Difference"
                    If Val(Value) = 5 Then FieldNr &= "Total Drawer"
                    If Val(Value) = 6 Then FieldNr &= "Total Accounting"
                    If Val(Value) = 7 Then FieldNr &= "Total Currency"
                    If Val(Value) = 8 Then FieldNr &= "Total Sales"
                    If Val(Value) = 9 Then FieldNr &= "Total Canceled"
                    If Val(Value) = 10 Then FieldNr &= "Total GC Subtotal"
                    If Val(Value) = 11 Then FieldNr &= "Total Subtotal"
                    If Val(Value) = 12 Then FieldNr &= "Total Petty Cash"
                    If Val(Value) = 13 Then FieldNr &= "Total Negative"
                    If Val(Value) = 14 Then FieldNr &= "Total Sales Negative"
                    If Val(Value) = 15 Then FieldNr &= "Total To Pay"
                    If Val(Value) = 16 Then FieldNr &= "Total Payed"
                    If Val(Value) = 17 Then FieldNr &= "Total Pure Sales"
                End If
                If Val(FieldNr) = 3 Then FieldNr = "Währung:"
                If Val(FieldNr) = 4 Then FieldNr = "Rundungsdifferenz:"
                If Val(FieldNr) = 5 Then FieldNr = "Netto od. Summe f.W.:"
                If Val(FieldNr) = 6 Then FieldNr = "Postenzähler:"


            Case 10, 45, 60
                ' The label is assigned without checking which of the three codes arrived, so
                ' records 10, 45 and 60 all show "Aufschlag/Rabatt".
                RecordNr = "Aufschlag/Rabatt"

                If Val(FieldNr) = 1 Then FieldNr = "Nummer:"
                If Val(FieldNr) = 2 Then FieldNr = "Prozentsatz:"
                If Val(FieldNr) = 3 Then FieldNr = "Wert:"
                If Val(FieldNr) = 4 Then FieldNr = "Summe:"
                If Val(FieldNr) = 5 Then FieldNr = "Stornonummer:"
                ' Fields 6 and 9 to 12 all receive "Intern:", so the output does not tell these
                ' fields apart.
                If Val(FieldNr) = 6 Then FieldNr = "Intern:"
                If Val(FieldNr) = 7 Then FieldNr = "Verkäufer:"
                If Val(FieldNr) = 8 Then FieldNr = "Platznummer:"
                If Val(FieldNr) = 9 Then FieldNr = "Intern:"
                If Val(FieldNr) = 10 Then FieldNr = "Intern:"
                If Val(FieldNr) = 11 Then FieldNr = "Intern:"
                If Val(FieldNr) = 12 Then FieldNr = "Intern:"

            Case 12, 34
                ' Each of the two codes gets its own record label. The tax field labels below are
                ' shared.
                If Val(RecordNr) = 12 Then RecordNr = "Steuersumme (Sonstige Steuern)"
                If Val(RecordNr) = 34 Then RecordNr = "Teilsteuersumme"

                ' Example: Value "6" gives "Typ: Trinkgeldsumme". The same eight codes are decoded
                ' for field 3 of record 30, where codes 4 and 5 read "intern" instead.
                If Val(FieldNr) = 1 Then
                    FieldNr = "Typ: "
                    If Val(Value) = 0 Then FieldNr &= "Aufschlagsteuer"
                    If Val(Value) = 1 Then FieldNr &= "Inklusivsteuer"
                    If Val(Value) = 2 Then FieldNr &= "Aufschlagsteuer Auslagen"
                    If Val(Value) = 3 Then FieldNr &= "Inklusivsteuer Auslagen"
                    If Val(Value) = 4 Then FieldNr &= "Aufschlagsteuer Korrektur"
                    If Val(Value) = 5 Then FieldNr &= "Inklusivsteuer Korrektur"
                    If Val(Value) = 6 Then FieldNr &= "Trinkgeldsumme"
                    If Val(Value) = 7 Then FieldNr &= "Auszahlungssumme"
                End If
                If Val(FieldNr) = 2 Then FieldNr = "zu verst. Summe:"
                If Val(FieldNr) = 3 Then FieldNr = "Steuer:"
                If Val(FieldNr) = 4 Then FieldNr = "Steuernummer:"
                ' Here the whole label is chosen from Value, with no prefix. A value other than 0,
                ' 1 or 2 leaves FieldNr as "5", which the final check turns into "???".
                If Val(FieldNr) = 5 Then
                    If Val(Value) = 0 Then FieldNr = "Standard Summe:"
                    If Val(Value) = 1 Then FieldNr = "Negative Summe:"
                    If Val(Value) = 2 Then FieldNr = "Taxes for 'Pure sales':"
                End If

            Case 13
                ' The field label has no condition, so every field of record 13 becomes "Nummer:".
                ' This includes a 901 to 903 booking label set before the switch.
                RecordNr = "Nicht add. Nummer für o.g. Artikel"
                FieldNr = "Nummer:"

            Case 14, 27
                If Val(RecordNr) = 14 Then RecordNr = "Anzahlung (bereits getätigt)"
                If Val(RecordNr) = 27 Then RecordNr = "Anzahlung (neue Anzahlung)"

                ' Only fields 1 to 3 are named. Any higher field code stays numeric and ends as
                ' "???".
                If Val(FieldNr) = 1 Then FieldNr = "Anzahlungsnummer:"
                If Val(FieldNr) = 2 Then FieldNr = "Anzahlungswert:"
                If Val(FieldNr) = 3 Then FieldNr = "Platznummer:"

            ' The order of codes in a Case list does not matter. Code 136 is listed before 133,
            ' but both select this branch.
            Case 15, 16, 41, 94, 136, 133
                If Val(RecordNr) = 15 Then RecordNr = "Payment"
                If Val(RecordNr) = 16 Then RecordNr = "Change"
                If Val(RecordNr) = 41 Then RecordNr = "Media move from"
                If Val(RecordNr) = 94 Then RecordNr = "Media of deposit"
                If Val(RecordNr) = 133 Then RecordNr = "Cash withdrawal"
                If Val(RecordNr) = 136 Then RecordNr = "Financial transaction on delivery note"
                '1= Media 2=Amount 3=Currency 4=Currency Amount 5=Rounding Differences 6=Factor
                If Val(FieldNr) = 1 Then FieldNr = "Media:"
                If Val(FieldNr) = 2 Then FieldNr = "Amount: "
                If Val(FieldNr) = 3 Then FieldNr = "Currency:"
                If Val(FieldNr) = 4 Then FieldNr = "Currency amount:"
                If Val(FieldNr) = 5 Then FieldNr = "Rounding differences:"
                If Val(FieldNr) = 6 Then FieldNr = "Factor:"
                ' Field 7 has a German label, although the other labels of this branch are
                ' English.
                If Val(FieldNr) = 7 Then FieldNr = "Fiskal: Zeitpunkt der Zahlung:"
                If Val(FieldNr) = 8 Then FieldNr = "Drawer owner:"
                ' This is the only field in this branch whose label depends on Value. Any value
                ' other than 0 or 1 leaves "Voucher: ".
                If Val(FieldNr) = 11 Then
                    FieldNr = "Voucher: "
                    If Val(Value) = 0 Then FieldNr &= "No"
                    If Val(Value) = 1 Then FieldNr &= "Yes"
                End If

            Case 17
                ' Every field of record 17 becomes "Intern". This includes a 901 to 903 booking
                ' label, because the assignment has no condition.
                RecordNr = "Dummy Record"
                FieldNr = "Intern"

            Case 18
                ' The record label is set before the field checks. Whatever the helper call below
                ' leaves in RecordNr is not examined by this method.
                RecordNr = "Info receipt"
                ' The info receipt type from field 1 is kept in TypeNr for the later fields of the same
                ' record.
                If Val(FieldNr) = 1 Then
                    ' The Double from Val is converted to Integer under the same rounding and
                    ' overflow rules as the receipt type of field 6.
                    TypeNr = Val(Value)
                    ' TypeNr is set before the lookup, so the type label and the helper call below
                    ' use the same converted code.
                    FieldNr = "Typ: " & jnlInfo.InfoReceiptTypes(TypeNr)
                End If
                ' This runs for every field of record 18, including field 1 after it has been
                ' relabelled. The helper receives the type stored in TypeNr together with the current
                ' FieldNr and Value.
                Dim JnlInfoReceipt As New JournalDetailsInfoReceipt
                JnlInfoReceipt.InfoRecord1(TypeNr, FieldNr, Value)

            Case 19, 74
                ' Records 19 and 74 share the modifier field layout, and each gets its own record
                ' label.
                If Val(RecordNr) = 19 Then RecordNr = "Preisänderung"
                If Val(RecordNr) = 74 Then RecordNr = "Modifier-Info-Summe"

                If Val(FieldNr) = 1 Then FieldNr = "Modifier-Nummer:"
                If Val(FieldNr) = 2 Then
                    ' Example: Value "14" gives "Modifier-Typ: Küchenmonitorshift". An empty Value
                    ' reads as 0 and gives "Ohne Funktion / Error!", the same as an explicit 0.
                    FieldNr = "Modifier-Typ: "
                    If Val(Value) = 0 Then FieldNr &= "Ohne Funktion / Error!"
                    If Val(Value) = 1 Then FieldNr &= "Steuershift"
                    If Val(Value) = 2 Then FieldNr &= "Rabatt/Aufschlag 1"
                    If Val(Value) = 3 Then FieldNr &= "Preisshift"
                    If Val(Value) = 4 Then FieldNr &= "Artikelnummernshift"
                    If Val(Value) = 5 Then FieldNr &= "Druckershift"
                    If Val(Value) = 6 Then FieldNr &= "Bontypshift"
                    If Val(Value) = 7 Then FieldNr &= "Hausbon"
                    If Val(Value) = 8 Then FieldNr &= "Food stamp"
                    If Val(Value) = 9 Then FieldNr &= "Sortiergruppenshift"
                    If Val(Value) = 10 Then FieldNr &= "Komp. text drucken"
                    If Val(Value) = 11 Then FieldNr &= "Haltegruppenshift"
                    If Val(Value) = 12 Then FieldNr &= "Preisshift (nicht 0)"
                    If Val(Value) = 13 Then FieldNr &= "Z.text Sort.Offs."
                    If Val(Value) = 14 Then FieldNr &= "Küchenmonitorshift"
                    If Val(Value) = 15 Then FieldNr &= "Revenuecentershift"
                    If Val(Value) = 16 Then FieldNr &= "Warengruppenshift"
                    If Val(Value) = 17 Then FieldNr &= "Alternative WG"
                    If Val(Value) = 18 Then FieldNr &= "Ankündigungsdruck"
                    If Val(Value) = 19 Then FieldNr &= "Rabatt/Aufschlag 2"
                    If Val(Value) = 20 Then FieldNr &= "Abs. Rabatt/Aufschlag"
                    If Val(Value) = 21 Then FieldNr &= "Zusatztext"
                    If Val(Value) = 22 Then FieldNr &= "Einzelpreisrundung"
                    If Val(Value) = 23 Then FieldNr &= "Steuerfrei"
                End If
                If Val(FieldNr) = 3 Then FieldNr = "Modifier-Wert:"
                If Val(FieldNr) = 4 Then FieldNr = "Modifier-Preis:"
                If Val(FieldNr) = 5 Then
                    ' Example: Value "1" appends "Skript-Preis-Info". Values above 2 leave only
                    ' "Untertyp: ".
                    FieldNr = "Untertyp: "
                    If Val(Value) = 0 Then FieldNr &= "Modifier-Preis-Info"
                    If Val(Value) = 1 Then FieldNr &= "Skript-Preis-Info"
                    If Val(Value) = 2 Then FieldNr &= "bonVito"
                End If
                If Val(FieldNr) = 6 Then FieldNr = "Intern:"
                If Val(FieldNr) = 7 Then FieldNr = "Gesamtpreis:"


            Case 20, 23
                ' Payment settlement and cash in/out share one layout, and each gets its own
                ' record label.
                If Val(RecordNr) = 20 Then RecordNr = "Abrechnung"
                If Val(RecordNr) = 23 Then RecordNr = "Ein-/Auszahlung"

                ' Fields 1 to 4 use the same labels as the settlement records in the next branch.
                ' Only this branch adds the denomination fields 5 to 7.
                If Val(FieldNr) = 1 Then FieldNr = "Finanzweg:"
                If Val(FieldNr) = 2 Then FieldNr = "Betrag:"
                If Val(FieldNr) = 3 Then FieldNr = "Währung:"
                If Val(FieldNr) = 4 Then FieldNr = "Währungsbetrag:"
                If Val(FieldNr) = 5 Then FieldNr = "Sorte:"
                If Val(FieldNr) = 6 Then FieldNr = "Stückzahl:"
                If Val(FieldNr) = 7 Then FieldNr = "Stückwert:"

            Case 21, 22, 24, 76

                ' Four record codes share the four-field settlement layout. Each keeps its own
                ' record label.
                If Val(RecordNr) = 21 Then RecordNr = "Abrechnung Soll"
                If Val(RecordNr) = 22 Then RecordNr = "Abrechnung Differenz"
                If Val(RecordNr) = 24 Then RecordNr = "Abrechnung ist"
                If Val(RecordNr) = 76 Then RecordNr = "Wechselgelddeklaration"

                If Val(FieldNr) = 1 Then FieldNr = "Finanzweg:"
                If Val(FieldNr) = 2 Then FieldNr = "Betrag:"
                If Val(FieldNr) = 3 Then FieldNr = "Währung:"
                If Val(FieldNr) = 4 Then FieldNr = "Währungsbetrag:"


            Case 26, 38, 39, 40, 42, 46, 54
                ' Seven text-like record codes share one field layout, and each keeps its own
                ' record label.
                If Val(RecordNr) = 26 Then RecordNr = "Tischtext"
                If Val(RecordNr) = 38 Then RecordNr = "Kartendaten (Track 1)"
                If Val(RecordNr) = 39 Then RecordNr = "Kartendaten (Track 2)"
                If Val(RecordNr) = 40 Then RecordNr = "Kartendaten (Track 3)"
                If Val(RecordNr) = 42 Then RecordNr = "Kartendaten (Komplett)"
                If Val(RecordNr) = 46 Then RecordNr = "Info Text"
                If Val(RecordNr) = 54 Then RecordNr = "Artikel Info Text"


                ' Fields 1 to 4 all become "Text:", so the output does not show which of the four
                ' text fields a line came from.
                If Val(FieldNr) = 1 Then FieldNr = "Text:"
                If Val(FieldNr) = 2 Then FieldNr = "Text:"
                If Val(FieldNr) = 3 Then FieldNr = "Text:"
                If Val(FieldNr) = 4 Then FieldNr = "Text:"
                ' Field 5 gets a plain label. Field 6 below is named only for one value.
                If Val(FieldNr) = 5 Then FieldNr = "Tabellennummer:"
                ' Only value 0 produces a label. Any other value leaves FieldNr as "6", which ends
                ' as "???".
                If Val(FieldNr) = 6 Then
                    If Val(Value) = 0 Then FieldNr = "Anlegen gescheitert"
                End If

            Case 28
                ' Record 28 is labelled like records 2 and 31, so these three codes are not told
                ' apart in the output.
                RecordNr = "Intern"
                FieldNr = "Intern"

            Case 29
                ' Every field of record 29 becomes "Kassen:", whatever its code.
                RecordNr = "Beteiligte Kassen"
                FieldNr = "Kassen:"

            Case 30
                ' Tax correction fields are numbered differently from record 12. Here the type is
                ' field 3 and the taxable sum is field 1.
                RecordNr = "SteuerKorrektur (bei Aufschlägen/Rabatt)"
                If Val(FieldNr) = 1 Then FieldNr = "zu verst. Summe:"
                If Val(FieldNr) = 2 Then FieldNr = "Steuer Nummer:"
                If Val(FieldNr) = 3 Then
                    FieldNr = "Typ: "
                    ' Example: Value "6" gives "Typ: Trinkgeldsumme", and Values "4" and "5" both
                    ' give "Typ: intern". An empty Value reads as 0 and gives "Typ:
                    ' Aufschlagsteuer".
                    If Val(Value) = 0 Then FieldNr = FieldNr & "Aufschlagsteuer"
                    If Val(Value) = 1 Then FieldNr = FieldNr & "Inklusivsteuer"
                    If Val(Value) = 2 Then FieldNr = FieldNr & "Aufschlagsteuer Auslagen"
                    If Val(Value) = 3 Then FieldNr = FieldNr & "Inklusivsteuer Auslagen"
                    If Val(Value) = 4 Then FieldNr = FieldNr & "intern"
                    If Val(Value) = 5 Then FieldNr = FieldNr & "intern"
                    If Val(Value) = 6 Then FieldNr = FieldNr & "Trinkgeldsumme"
                    If Val(Value) = 7 Then FieldNr = FieldNr & "Auszahlungssumme"
                    ' Only values above 7 echo the raw code, e.g. Value "9" gives "Typ: ??? -
                    ' (9)". Negative values add nothing after "Typ: ".
                    If Val(Value) > 7 Then FieldNr = FieldNr & "??? - (" & Value & ")"
                End If
                ' Fields 4, 5 and 7 share "Intern:", and only field 6 names the discount or
                ' surcharge it belongs to.
                If Val(FieldNr) = 4 Then FieldNr = "Intern:"
                If Val(FieldNr) = 5 Then FieldNr = "Intern:"
                If Val(FieldNr) = 6 Then FieldNr = "Aufschlag/Rabatt Nr.:"
                If Val(FieldNr) = 7 Then FieldNr = "Intern:"

            Case 31
                RecordNr = "Intern"
                FieldNr = "Intern"

            Case 32
                ' Card terminal records name the kind of data in field 1 and carry the data itself
                ' in field 2.
                RecordNr = "EFT Terminal (Kartendaten)"
                If Val(FieldNr) = 1 Then
                    FieldNr = "Typ: "
                    ' The + operator joins two Strings here, so it concatenates just like &. An
                    ' empty Value reads as 0 and gives "Typ: Kartennummer:", while values above 12
                    ' leave only "Typ: ".
                    If Val(Value) = 0 Then FieldNr = FieldNr + "Kartennummer:"
                    If Val(Value) = 1 Then FieldNr = FieldNr + "Summe:"
                    If Val(Value) = 2 Then FieldNr = FieldNr + "Restbetrag:"
                    If Val(Value) = 3 Then FieldNr = FieldNr + "Ablaufdatum:"
                    If Val(Value) = 4 Then FieldNr = FieldNr + "Approval:"
                    If Val(Value) = 5 Then FieldNr = FieldNr + "Referenznummer:"
                    If Val(Value) = 6 Then FieldNr = FieldNr + "Sequenznummer:"
                    If Val(Value) = 7 Then FieldNr = FieldNr + "Kundenname:"
                    If Val(Value) = 8 Then FieldNr = FieldNr + "Kontrollnummer:"
                    If Val(Value) = 9 Then FieldNr = FieldNr + "Message:"
                    If Val(Value) = 10 Then FieldNr = FieldNr + "Terminal ID:"
                    If Val(Value) = 11 Then FieldNr = FieldNr + "Kartentyp:"
                    If Val(Value) = 12 Then FieldNr = FieldNr + "Status:"
                End If
                ' Field 2 always gets "Daten:", whatever type field 1 showed.
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 33
                ' This extended header does not touch TypeNr. The receipt type stored by the
                ' header record's field 6 therefore stays in place.
                RecordNr = "Bon/Rechnungskopf erweitert"
                If Val(FieldNr) = 1 Then FieldNr = "Abholzeit:"
                If Val(FieldNr) = 2 Then FieldNr = "Transaktionsnummer:"
                If Val(FieldNr) = 3 Then FieldNr = "Transaktionsfolgenummer:"
                If Val(FieldNr) = 4 Then FieldNr = "Intern (temp flag):"
                If Val(FieldNr) = 5 Then FieldNr = "Finanzweg der voläufigen Zahlung:"
                If Val(FieldNr) = 6 Then FieldNr = "Voläufige Zahlung abgeschlossen:"
                If Val(FieldNr) = 7 Then FieldNr = "Rechnungsnummer der zurückgeholten Rechnung:"
                If Val(FieldNr) = 8 Then FieldNr = "Zwischenrechnung wurde erzeugt:"
                If Val(FieldNr) = 9 Then FieldNr = "Verkaufszeit:"
                If Val(FieldNr) = 10 Then FieldNr = "Print-by-Round: Seitenzähler:"
                If Val(FieldNr) = 11 Then FieldNr = "Print-by-Round: Zeilenzähler:"
                If Val(FieldNr) = 12 Then FieldNr = "Fiscal receipt number:"
                If Val(FieldNr) = 13 Then FieldNr = "Ausgangs-Rechnungs Nr.:"
                If Val(FieldNr) = 14 Then FieldNr = "Ausgangs-Kassen-Nr.:"
                If Val(FieldNr) = 15 Then FieldNr = "Datum/Uhrzeit der zurückgeholten Rechnung:"
                If Val(FieldNr) = 16 Then FieldNr = "Split by factor:"
                ' Field codes above 17 stay numeric and end as "???".
                If Val(FieldNr) = 17 Then FieldNr = "Chronologie wurde entfernt:"

            Case 36, 43, 50, 81, 92, 93, 114
                ' Records 92 and 93 pass fields above 2 to the ECR info first. Field 1 stays out of
                ' this block, so its type lookup below still sees the numeric record code.
                If (Val(RecordNr) = 92 Or Val(RecordNr) = 93) And Val(FieldNr) > 2 Then
                    RecordNr = "Kasseninfo"
                    Dim JnlEcrInfo As New JournalDetailsEcrInfo
                    ' The helper receives whatever TypeNr the most recent field 1 left behind. The
                    ' result for these fields therefore depends on the type field having passed
                    ' through this instance earlier.
                    JnlEcrInfo.Kasseninfo(TypeNr, FieldNr, Value)
                End If

                ' Field 1 carries the ECR info type. It is stored in TypeNr so that fields above 4 of
                ' the same record can be decoded. Each of the seven record codes has its own type
                ' table.
                If Val(FieldNr) = 1 Then
                    ' The stored code is used both for the type lookup here and for the helper
                    ' calls on fields above 4 in later calls.
                    TypeNr = Val(Value)
                    ' At most one of these seven checks can match, because each compares the still
                    ' numeric record code against a different value. Example: record 43 with Value
                    ' "5" gives "Typ: " followed by entry 5 of the second table.
                    If Val(RecordNr) = 36 Then FieldNr = "Typ: " & jnlInfo.EcrInfoTypes1(TypeNr)
                    If Val(RecordNr) = 43 Then FieldNr = "Typ: " & jnlInfo.EcrInfoTypes2(TypeNr)
                    If Val(RecordNr) = 50 Then FieldNr = "Typ: " & jnlInfo.EcrInfoTypes3(TypeNr)
                    If Val(RecordNr) = 81 Then FieldNr = "Typ: " & jnlInfo.EcrInfoTypes4(TypeNr)
                    If Val(RecordNr) = 92 Then FieldNr = "Typ: " & jnlInfo.EcrInfoTypes5(TypeNr)
                    If Val(RecordNr) = 93 Then FieldNr = "Typ: " & jnlInfo.EcrInfoTypes6(TypeNr)
                    If Val(RecordNr) = 114 Then FieldNr = "Typ: " & jnlInfo.EcrInfoTypes7(TypeNr)
                End If
                ' Fields 2 to 4 keep a trailing space after the colon. They cannot catch a
                ' relabelled field 1, because a "Typ: " label gives Val 0.
                If Val(FieldNr) = 2 Then FieldNr = "Zeit: "
                If Val(FieldNr) = 3 Then FieldNr = "Bediener: "
                If Val(FieldNr) = 4 Then FieldNr = "Auth. Bediener: "
                ' Fields above 4 have a meaning that depends on the type stored in TypeNr by field 1.
                ' That is why field 1 has to be passed through this instance first.
                If Val(FieldNr) > 4 Then
                    ' A new helper is created on each call, so only TypeNr links one field of
                    ' these records to the next.
                    Dim JnlEcrInfo As New JournalDetailsEcrInfo
                    JnlEcrInfo.Kasseninfo(TypeNr, FieldNr, Value)
                End If

                ' The label is assigned after the type lookup, which needs the numeric record
                ' code. All seven record codes end with the same label.
                RecordNr = "Kasseninfo"

            Case 37
                ' Only fields 1 and 2 are named here, the count and the value of the outlays.
                RecordNr = "Auslagenverbuchung (kompr. Tische)"
                If Val(FieldNr) = 1 Then FieldNr = "Anzahl der Auslagen:"
                If Val(FieldNr) = 2 Then FieldNr = "Wert der Auslagen:"


            Case 44, 117
                ' Both printer record codes share the field labels. Each gets its own record
                ' label.
                If Val(RecordNr) = 44 Then RecordNr = "Drucker"
                If Val(RecordNr) = 117 Then RecordNr = "Drucker für den späteren Bon"

                ' Field 1 is only labelled as a bit set. The bits stay in Value and are not
                ' decoded here.
                If Val(FieldNr) = 1 Then FieldNr = "Beteiligte Drucker (Bitset):"
                If Val(FieldNr) = 2 Then FieldNr = "Für den Druck zu verwendenden Bontyp:"
                If Val(FieldNr) = 3 Then FieldNr = "Job Type:"
                If Val(FieldNr) = 4 Then FieldNr = "zu verwendendes Druckerprofil:"
                If Val(FieldNr) = 5 Then FieldNr = "Formatshift:"
                If Val(FieldNr) = 6 Then FieldNr = "Kopiedruck:"
                If Val(FieldNr) = 7 Then FieldNr = "Single Printer:"
                ' Fields 8 to 13 are flags that are told apart only by their number in the label.
                If Val(FieldNr) = 8 Then FieldNr = "Dummy Flag 3:"
                If Val(FieldNr) = 9 Then FieldNr = "Dummy Flag 4:"
                If Val(FieldNr) = 10 Then FieldNr = "Dummy Flag 5:"
                If Val(FieldNr) = 11 Then FieldNr = "Dummy Flag 6:"
                If Val(FieldNr) = 12 Then FieldNr = "Dummy Flag 7:"
                If Val(FieldNr) = 13 Then FieldNr = "Dummy Flag 8:"

            Case 47
                ' Record 47 also gets "Intern" as its record label. Its fixed field label, set for
                ' every field, names the kitchen video control instead.
                RecordNr = "Intern"
                FieldNr = "(Control Kitchen Video):"

            Case 48
                ' Record 48 covers working time. Fields 1 to 5 get labels, and higher codes end as
                ' "???".
                RecordNr = "Time&Attendeance"
                If Val(FieldNr) = 1 Then FieldNr = "Anmeldung (Zeit):"
                If Val(FieldNr) = 2 Then FieldNr = "Abmeldung (Zeit):"
                If Val(FieldNr) = 3 Then FieldNr = "Arbeitszeit:"
                If Val(FieldNr) = 4 Then FieldNr = "Pause (Zeit):"
                If Val(FieldNr) = 5 Then FieldNr = "TIP:"

            Case 49
                ' Only start and end time of a shift are named. Any other field of record 49 ends
                ' as "???".
                RecordNr = "Anfang/Ende Arbeitsschicht"
                If Val(FieldNr) = 1 Then FieldNr = "Startzeit:"
                If Val(FieldNr) = 2 Then FieldNr = "Endzeit:"

            Case 61, 75
                ' Two record codes share this layout of identifiers and markers, and each gets its
                ' own label.
                If Val(RecordNr) = 61 Then RecordNr = "Transaktionskennung"
                If Val(RecordNr) = 75 Then RecordNr = "Journalüberlauf"

                If Val(FieldNr) = 1 Then FieldNr = "Datum/Zeit:"
                If Val(FieldNr) = 2 Then FieldNr = "Signatur-ID:"
                If Val(FieldNr) = 3 Then FieldNr = "Kassen-Nr.:"
                If Val(FieldNr) = 4 Then FieldNr = "Terminal-Nr.:"
                If Val(FieldNr) = 5 Then FieldNr = "Time of creating:"
                ' Fields 6 to 12 all receive "Journal Marker:", while fields 20 to 27 each carry
                ' their own marker name.
                If Val(FieldNr) = 6 Then FieldNr = "Journal Marker:"
                If Val(FieldNr) = 7 Then FieldNr = "Journal Marker:"
                If Val(FieldNr) = 8 Then FieldNr = "Journal Marker:"
                If Val(FieldNr) = 9 Then FieldNr = "Journal Marker:"
                If Val(FieldNr) = 10 Then FieldNr = "Journal Marker:"
                If Val(FieldNr) = 11 Then FieldNr = "Journal Marker:"
                If Val(FieldNr) = 12 Then FieldNr = "Journal Marker:"
                If Val(FieldNr) = 13 Then FieldNr = "Bediener-Nr:"
                If Val(FieldNr) = 14 Then FieldNr = "Ausgangs-Signatur-ID:"
                If Val(FieldNr) = 15 Then FieldNr = "Ausgangs-Kassen-Nr.:"
                If Val(FieldNr) = 16 Then FieldNr = "Ziel-Signatur-ID:"
                If Val(FieldNr) = 17 Then FieldNr = "Ziel-Kassen-Nr.:"
                If Val(FieldNr) = 18 Then FieldNr = "Bon-/Rechnungsnummer:"
                If Val(FieldNr) = 19 Then FieldNr = "Vorgangsnummer:"
                If Val(FieldNr) = 20 Then FieldNr = "Journal Marker Coupon:"
                If Val(FieldNr) = 21 Then FieldNr = "Journal Marker VNet:"
                If Val(FieldNr) = 22 Then FieldNr = "Journal Marker VEFT:"
                If Val(FieldNr) = 23 Then FieldNr = "Journal Marker Script Manager:"
                If Val(FieldNr) = 24 Then FieldNr = "Journal Marker Stock Changes:"
                If Val(FieldNr) = 25 Then FieldNr = "Journal Marker Dummy 6:"
                If Val(FieldNr) = 26 Then FieldNr = "Journal Marker Dummy 7:"
                If Val(FieldNr) = 27 Then FieldNr = "Journal Marker Dummy 8:"

            Case 66
                ' A table transfer record names only the source table in field 1 and the target
                ' table in field 2.
                RecordNr = "Tischumbuchung"
                If Val(FieldNr) = 1 Then FieldNr = "Ausgangstisch:"
                If Val(FieldNr) = 2 Then FieldNr = "Zieltisch:"

            Case 67, 77, 78
                ' Records 67, 77 and 78 each get their own record label and share the single field
                ' label "Text:". Any other field of these records ends as "???".
                If Val(RecordNr) = 67 Then RecordNr = "Steuer ID"
                If Val(RecordNr) = 77 Then RecordNr = "Fiskal-Hersteller ID"
                If Val(RecordNr) = 78 Then RecordNr = "Fiskalsignatur"

                If Val(FieldNr) = 1 Then FieldNr = "Text:"

            Case 68
                ' Fiscal data fields 1 to 6 get plain labels, and their values pass through
                ' unchanged.
                RecordNr = "Fiskaldaten"
                If Val(FieldNr) = 1 Then FieldNr = "Sequenz-Nummer:"
                If Val(FieldNr) = 2 Then FieldNr = "Datum/Zeit:"
                If Val(FieldNr) = 3 Then FieldNr = "Brutto/Netto:"
                If Val(FieldNr) = 4 Then FieldNr = "Kartennummer:"
                If Val(FieldNr) = 5 Then FieldNr = "System State:"
                If Val(FieldNr) = 6 Then FieldNr = "Ecr Serial No:"

            Case 69
                ' Records 69 and 70 both label field 1 "Binärdaten:". The binary content stays in
                ' Value unchanged.
                RecordNr = "Signatur Hashcode"
                If Val(FieldNr) = 1 Then FieldNr = "Binärdaten:"

            Case 70
                RecordNr = "Fiskalsignatur"
                If Val(FieldNr) = 1 Then FieldNr = "Binärdaten:"

            Case 71, 72, 73
                ' Records 71, 72 and 73 all show "Fiskal Infos", so the record label does not tell
                ' them apart.
                RecordNr = "Fiskal Infos"
                ' Field 1 names what the value fields 2 to 5 contain. A value not listed leaves
                ' only "Typ: ".
                If Val(FieldNr) = 1 Then
                    FieldNr = "Typ: "
                    ' Example: Value "22" gives "Typ: Steuersatz - einz. Abschluss:". An empty
                    ' Value reads as 0, which has no entry, so only "Typ: " remains.
                    If Val(Value) = 1 Then FieldNr = FieldNr & "Letzte Sequenz Nr.:"
                    If Val(Value) = 2 Then FieldNr = FieldNr & "Steuer 1:"
                    If Val(Value) = 3 Then FieldNr = FieldNr & "Steuer 2:"
                    If Val(Value) = 4 Then FieldNr = FieldNr & "Steuer 3:"
                    If Val(Value) = 5 Then FieldNr = FieldNr & "Steuer 4:"
                    If Val(Value) = 6 Then FieldNr = FieldNr & "Steuer 5:"
                    If Val(Value) = 7 Then FieldNr = FieldNr & "Steuer 6:"
                    If Val(Value) = 8 Then FieldNr = FieldNr & "Agenturverkauf"
                    If Val(Value) = 9 Then FieldNr = FieldNr & "Lieferschein"
                    If Val(Value) = 10 Then FieldNr = FieldNr & "Training"
                    If Val(Value) = 21 Then FieldNr = FieldNr & "Steuerumsatz - einz. Abschluss:"
                    If Val(Value) = 22 Then FieldNr = FieldNr & "Steuersatz - einz. Abschluss:"
                    If Val(Value) = 23 Then FieldNr = FieldNr & "Trainingsumsatz - einz. Abschluss:"

                End If
                ' The value fields get neutral labels. Their meaning is shown by the type label of
                ' field 1.
                If Val(FieldNr) = 2 Then FieldNr = "Value 1:"
                If Val(FieldNr) = 3 Then FieldNr = "Value 2:"
                If Val(FieldNr) = 4 Then FieldNr = "Value 3:"
                If Val(FieldNr) = 5 Then FieldNr = "Value 4:"
                If Val(FieldNr) = 6 Then FieldNr = "Value Flags:"

            Case 74
                RecordNr = "Modifier info total"
                If Val(FieldNr) = 1 Then FieldNr = "Modifier number:"
                If Val(FieldNr) = 2 Then FieldNr = "Modifier function:"
                If Val(FieldNr) = 3 Then FieldNr = "total of discounts etc.:"
                If Val(FieldNr) = 4 Then FieldNr = "total of sales for this modifier:"
                If Val(FieldNr) = 5 Then
                    FieldNr = "Subtype: "
                    If Val(Value) = 0 Then FieldNr &= "Modifier price info:"
                    If Val(Value) = 1 Then FieldNr &= "Script price info:"
                    If Val(Value) = 2 Then FieldNr &= "bonVito:"
                End If
                If Val(FieldNr) = 6 Then FieldNr = "Intern:"

            Case 76
                RecordNr = "Declaration of change"
                If Val(FieldNr) = 1 Then FieldNr = "Finanzweg:"
                If Val(FieldNr) = 2 Then FieldNr = "Betrag:"
                If Val(FieldNr) = 3 Then FieldNr = "Währung:"
                If Val(FieldNr) = 4 Then FieldNr = "Währungsbetrag:"

            Case 77
                RecordNr = "Fiskal Hersteller ID"

            Case 78
                RecordNr = "Fiskal Signatur"
                If Val(FieldNr) = 1 Then FieldNr = "Text:"

            Case 79, 83, 84, 85, 87, 88, 89
                ' Seven record codes share the record label "Intern" and the field label "Daten:"
                ' for fields 1 to 3.
                RecordNr = "Intern"
                If Val(FieldNr) = 1 Then FieldNr = "Daten:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"
                If Val(FieldNr) = 3 Then FieldNr = "Daten:"

            Case 80
                ' The table balance record names the old and new balance, the register and the
                ' transaction in fields 1 to 4.
                RecordNr = "Tisch-Saldoinformationen"
                If Val(FieldNr) = 1 Then FieldNr = "Saldo alt:"
                If Val(FieldNr) = 2 Then FieldNr = "Saldo neu:"
                If Val(FieldNr) = 3 Then FieldNr = "Kasse Nr.:"
                If Val(FieldNr) = 4 Then FieldNr = "Vorgang:"

            Case 82
                ' The script info record names an ID in field 1 and its data in field 2.
                RecordNr = "Skript-Infodaten"
                If Val(FieldNr) = 1 Then FieldNr = "ID Nr.:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 86
                ' User-defined booking data uses the same number, factor and amount pattern as an
                ' article, under its own labels.
                RecordNr = "Benutzerdefinierte Buchungsdaten"
                If Val(FieldNr) = 1 Then FieldNr = "Nummer/ID:"
                If Val(FieldNr) = 2 Then FieldNr = "Faktor:"
                If Val(FieldNr) = 3 Then FieldNr = "Betrag:"

            Case 90
                ' Fields 1 to 3 of this header record are all "Intern:".
                RecordNr = "Headerrecord 3"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"
                If Val(FieldNr) = 2 Then FieldNr = "Intern:"
                If Val(FieldNr) = 3 Then FieldNr = "Intern:"

            Case 91
                RecordNr = "Intern"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"
                If Val(FieldNr) = 2 Then FieldNr = "Intern:"
                If Val(FieldNr) = 3 Then FieldNr = "Intern:"

            Case 95
                ' Binary content is only labelled. Value passes through unchanged.
                RecordNr = "Script PLU binary data"
                If Val(FieldNr) = 1 Then FieldNr = "Binary data:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 96
                RecordNr = "Erweiterte Fiskaldaten Belgien"
                If Val(FieldNr) = 1 Then FieldNr = "Daten:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 97
                ' Records 96 to 100 label their fields only generically. Field codes above the
                ' listed ones stay numeric and end as "???".
                RecordNr = "Fiscal Production Number"
                If Val(FieldNr) = 1 Then FieldNr = "Daten:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 98
                RecordNr = "Fiscal Identification Number"
                If Val(FieldNr) = 1 Then FieldNr = "Daten:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 99
                RecordNr = "Fiscal Verify"
                If Val(FieldNr) = 1 Then FieldNr = "Binärdaten:"

            Case 100
                RecordNr = "Fiscal Software Version"
                If Val(FieldNr) = 1 Then FieldNr = "Daten:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 101
                RecordNr = "Graphical PLU information"
                If Val(FieldNr) = 1 Then FieldNr = "Binary data:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"

            Case 102
                ' The register identity record names address, number and serial number in fields 1
                ' to 3.
                RecordNr = "ECR ID"
                If Val(FieldNr) = 1 Then FieldNr = "Net address of ECR:"
                If Val(FieldNr) = 2 Then FieldNr = "ECR no.(from ECR attributes):"
                If Val(FieldNr) = 3 Then FieldNr = "Serial no:"

            Case 103, 104, 105, 106, 107, 108, 109, 110
                ' Eight consecutive record codes share the label "Intern" and the field label
                ' "Daten:" for fields 1 to 3.
                RecordNr = "Intern"
                If Val(FieldNr) = 1 Then FieldNr = "Daten:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"
                If Val(FieldNr) = 3 Then FieldNr = "Daten:"

            Case 111
                RecordNr = "PLU information"
                If Val(FieldNr) = 1 Then FieldNr = "Discount no.:"
                If Val(FieldNr) = 2 Then
                    ' Example: Value "1" gives "Discount type: Script". An empty Value reads as 0
                    ' and gives "Standard", and values above 2 leave only the prefix.
                    FieldNr = "Discount type: "
                    If Val(Value) = 0 Then FieldNr = FieldNr & "Standard"
                    If Val(Value) = 1 Then FieldNr = FieldNr & "Script"
                    If Val(Value) = 2 Then FieldNr = FieldNr & "bonVito"
                End If
                If Val(FieldNr) = 3 Then FieldNr = "ScriptId:"
                If Val(FieldNr) = 4 Then FieldNr = "Multiplier:"
                If Val(FieldNr) = 5 Then FieldNr = "Multiplier value:"
                If Val(FieldNr) = 6 Then FieldNr = "Marker:"
                If Val(FieldNr) = 7 Then FieldNr = "DiscountId:"

            Case 112, 113
                ' Records 112 and 113 are labelled exactly like records 103 to 110.
                RecordNr = "Intern"
                If Val(FieldNr) = 1 Then FieldNr = "Daten:"
                If Val(FieldNr) = 2 Then FieldNr = "Daten:"
                If Val(FieldNr) = 3 Then FieldNr = "Daten:"

            Case 114
                RecordNr = "ECR Info (7)"
                If Val(FieldNr) = 1 Then
                    ' Only contact-related types 125 and 126 are named. Other values leave "Type:
                    ' ".
                    FieldNr = "Type: "
                    If Val(Value) = 125 Then FieldNr = FieldNr & "Contact added to receipt/GC"
                    If Val(Value) = 126 Then FieldNr = FieldNr & "Contact removed from receipt/GC"
                End If
                If Val(FieldNr) = 5 Then FieldNr = "Receipt type:"
                If Val(FieldNr) = 6 Then FieldNr = "Address no. of contact:"
                If Val(FieldNr) = 7 Then FieldNr = "GC no.:"
                If Val(FieldNr) = 8 Then FieldNr = "Contact no.:"

            Case 115
                ' Only field 1, the credit account balance, is named.
                RecordNr = "Info credit accounts"
                If Val(FieldNr) = 1 Then FieldNr = "balance credit account:"

            Case 116
                ' A contact record names its number and address, and its other fields end as
                ' "???".
                RecordNr = "Contact"
                If Val(FieldNr) = 1 Then FieldNr = "Contact number:"
                If Val(FieldNr) = 2 Then FieldNr = "Contact address:"

            Case 118
                RecordNr = "Kundendaten für Fiskalarchiv"
                If Val(FieldNr) = 1 Then FieldNr = "Text:"

            Case 119
                ' Records 119, 120, 122, 123 and 128 each label an identifier field. The
                ' identifier itself stays in Value.
                RecordNr = "Receipt - UUId"
                If Val(FieldNr) = 1 Then FieldNr = "Receipt UUId:"

            Case 120
                RecordNr = "Invoice - UUId"
                If Val(FieldNr) = 1 Then FieldNr = "Invoice UUId:"
            Case 122
                RecordNr = "GC - UUId"
                If Val(FieldNr) = 1 Then FieldNr = "GC UUId:"
            Case 123
                ' Field 2 names the kind of identifier given in field 1.
                RecordNr = "ECR Info UUId"
                If Val(FieldNr) = 1 Then FieldNr = "ECR Info UUId:"
                If Val(FieldNr) = 2 Then FieldNr = "ECR Info UUId Type:"

            Case 124
                ' Fields 1 to 4 of the closing record get labels, and only field 4 decodes its
                ' value.
                RecordNr = "Fiscal data Germany TSE closing"
                If Val(FieldNr) = 1 Then FieldNr = "Time of closing:"
                If Val(FieldNr) = 2 Then FieldNr = "Transaction no.:"
                If Val(FieldNr) = 3 Then FieldNr = "Signature counter:"
                If Val(FieldNr) = 4 Then
                    ' Example: Value "1" gives "Transaction failed: Transaction failed". An empty
                    ' Value reads as 0 and gives the not-failed text.
                    FieldNr = "Transaction failed: "
                    If Val(Value) = 0 Then FieldNr &= "Transaction not failed"
                    If Val(Value) = 1 Then FieldNr &= "Transaction failed"
                End If
            Case 125
                ' Extended data and info binary records each name only field 1.
                RecordNr = "Extended TSE data"
                If Val(FieldNr) = 1 Then FieldNr = "Text:"
            Case 126
                RecordNr = "Info binary data"
                If Val(FieldNr) = 1 Then FieldNr = "Binary data:"
            Case 127
                ' Field 1 shares its label "Receipt UUId:" with record 119.
                RecordNr = "Fiscal data Germany TSE Start"
                If Val(FieldNr) = 1 Then FieldNr = "Receipt UUId:"
                If Val(FieldNr) = 2 Then FieldNr = "Start time:"
                If Val(FieldNr) = 3 Then FieldNr = "TSE transaction no. of start:"
                If Val(FieldNr) = 4 Then
                    ' Value 1 means the start time was taken from the TSE, and value 2 means it
                    ' came from the POS. Any other value leaves only the prefix.
                    FieldNr = "Status of TSE transaction start: "
                    If Val(Value) = 1 Then FieldNr &= "Start time comes from the TSE"
                    If Val(Value) = 2 Then FieldNr &= "Start time comes from the POS"
                End If

            Case 128
                RecordNr = "Order - UUId"
                If Val(FieldNr) = 1 Then FieldNr = "Order UUId:"

            Case 129
                ' This header record names sequence number, serial number and time in fields 1 to
                ' 3.
                RecordNr = "Header record 8"
                If Val(FieldNr) = 1 Then FieldNr = "Sequence no.:"
                If Val(FieldNr) = 2 Then FieldNr = "ECR serial no.:"
                If Val(FieldNr) = 3 Then FieldNr = "Date/time:"

            Case 130, 132
                ' Voucher sale and redemption share all field labels and differ only in the record
                ' label.
                If Val(RecordNr) = 130 Then RecordNr = "Voucher sale"
                If Val(RecordNr) = 132 Then RecordNr = "Voucher redemption"

                If Val(FieldNr) = 1 Then FieldNr = "Master data no.:"
                If Val(FieldNr) = 2 Then FieldNr = "Value:"
                If Val(FieldNr) = 3 Then
                    ' Example: Value "1" gives "Type: Single-purpose voucher". Values above 1
                    ' leave only "Type: ".
                    FieldNr = "Type: "
                    If Val(Value) = 0 Then FieldNr &= "Multi-purpose voucher"
                    If Val(Value) = 1 Then FieldNr &= "Single-purpose voucher"
                End If
                If Val(FieldNr) = 4 Then FieldNr = "Tax rate:"
                If Val(FieldNr) = 5 Then FieldNr = "UUId:"
                If Val(FieldNr) = 6 Then
                    ' Fields 6 and 8 are two-state flags decoded from Value. Any value other than
                    ' 0 or 1 leaves only the prefix.
                    FieldNr = "Correction: "
                    If Val(Value) = 0 Then FieldNr &= "No correction"
                    If Val(Value) = 1 Then FieldNr &= "Correction"
                End If
                If Val(FieldNr) = 7 Then FieldNr = "void type:"
                If Val(FieldNr) = 8 Then
                    FieldNr = "Automatically generated: "
                    If Val(Value) = 0 Then FieldNr &= "Not automatically generated"
                    If Val(Value) = 1 Then FieldNr &= "Automatically generated"
                End If
            Case 131
                ' A voucher info text record names only field 1.
                RecordNr = "Voucher info text"
                If Val(FieldNr) = 1 Then FieldNr = "Info text:"
            Case 134
                ' Only fields 2, 3, 4 and 7 are named. Fields 1, 5 and 6 stay numeric and end as
                ' "???".
                RecordNr = "Clearance of accounts without a financial trail"
                If Val(FieldNr) = 2 Then FieldNr = "Value in basic currency:"
                If Val(FieldNr) = 3 Then FieldNr = "Currency:"
                If Val(FieldNr) = 4 Then FieldNr = "Value in currency:"
                If Val(FieldNr) = 7 Then FieldNr = "Date / time:"

            Case 135, 145
                If Val(RecordNr) = 135 Then RecordNr = "Terminating link"
                If Val(RecordNr) = 145 Then RecordNr = "Closing link for deposits"

                ' Field 1 gets the plain label "Type:" and Value is not decoded, unlike the "Type:
                ' " blocks elsewhere.
                If Val(FieldNr) = 1 Then FieldNr = "Type:"
                If Val(FieldNr) = 2 Then FieldNr = "POS number:"
                If Val(FieldNr) = 3 Then FieldNr = "Document number:"
                If Val(FieldNr) = 4 Then FieldNr = "Completion time:"
                If Val(FieldNr) = 5 Then FieldNr = "UUId of the statement:"
                If Val(FieldNr) = 6 Then FieldNr = "Serial number of the closing POS system:"

            Case 140
                ' Records 140 and 141 share one record label. Only the field label says which half
                ' of the identifier the value holds.
                RecordNr = "MobileApp ID"
                If Val(FieldNr) = 1 Then FieldNr = "First half of MobileApp ID:"

            Case 141
                RecordNr = "MobileApp ID"
                If Val(FieldNr) = 1 Then FieldNr = "Second half of MobileApp ID:"

            Case 146
                ' Only field 1 is named, and its text is passed through in Value.
                RecordNr = "Fiscal data Portugal - ATCUD"
                If Val(FieldNr) = 1 Then FieldNr = "Text:"

            Case 147
                ' Field 1 names the unit and field 2 holds the weight itself.
                RecordNr = "Weight"
                If Val(FieldNr) = 1 Then
                    FieldNr = "Type: "
                    ' Only value 1 is named. Any other unit leaves "Type: ".
                    If Val(Value) = 1 Then FieldNr &= "Gram"
                End If
                If Val(FieldNr) = 2 Then FieldNr = "Value:"

            Case 148
                ' A deposit record names only its data field 1.
                RecordNr = "Deposit per voucher"
                If Val(FieldNr) = 1 Then FieldNr = "Data:"

            Case 149
                ' Records 149 and 150 share field labels 1, 2, 8 and 9, and only record 150 adds
                ' field 10.
                RecordNr = "Deposit per voucher closed"
                If Val(FieldNr) = 1 Then FieldNr = "Voucher type:"
                If Val(FieldNr) = 2 Then FieldNr = "Value:"
                If Val(FieldNr) = 8 Then FieldNr = "For void - number of void type:"
                If Val(FieldNr) = 9 Then FieldNr = "Tax rate:"

            Case 150
                RecordNr = "Deposit per voucher offset"
                If Val(FieldNr) = 1 Then FieldNr = "Voucher type:"
                If Val(FieldNr) = 2 Then FieldNr = "Value:"
                If Val(FieldNr) = 8 Then FieldNr = "For void - number of void type:"
                If Val(FieldNr) = 9 Then FieldNr = "Tax rate:"
                If Val(FieldNr) = 10 Then FieldNr = "Internal:"

            Case 151
                ' The deposit total names voucher type, both totals and the tax rate in fields 1
                ' to 4.
                RecordNr = "Deposit total customer memory"
                If Val(FieldNr) = 1 Then FieldNr = "Voucher type:"
                If Val(FieldNr) = 2 Then FieldNr = "Total of deposits:"
                If Val(FieldNr) = 3 Then FieldNr = "Total of offset deposits:"
                If Val(FieldNr) = 4 Then FieldNr = "Tax rate:"

            Case 152
                ' Only the card number in field 1 is named.
                RecordNr = "Card no. of a voucher"
                If Val(FieldNr) = 1 Then FieldNr = "Card no.:"

            Case 153
                ' Records 153 and 201 share the same record label, so the output does not tell
                ' them apart.
                RecordNr = "Buchungslock gesetzt / gelöscht"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 201
                RecordNr = "Buchungslock gesetzt / gelöscht"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 202
                RecordNr = "Digital Bon"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 203
                ' Records 202 to 207 name only field 1. Any other field of these records ends as
                ' "???".
                RecordNr = "TSE-Error"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 204
                RecordNr = "MyVectron Network config"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 205
                RecordNr = "Buchungsspeicher gelocked"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 206
                RecordNr = "MyVectron POS Backup Dump wurde installiert"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 207
                RecordNr = "MyVectron Diagnose"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"

            Case 208
                ' Records 208 and 209 share field labels 1 and 6. Fields 2 to 5 stay numeric and
                ' end as "???".
                RecordNr = "Verbindung zum Remote Client wurde hergestellt"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"
                If Val(FieldNr) = 6 Then FieldNr = "Zeitpunkt des Ereignisses:"

            Case 209
                RecordNr = "Verbindung zum Remote Client wurde beendet"
                If Val(FieldNr) = 1 Then FieldNr = "Intern:"
                If Val(FieldNr) = 6 Then FieldNr = "Zeitpunkt des Ereignisses:"

            Case 210
                ' Records 210 and 211 name only fields 5 and 6. Fields 1 to 4 end as "???".
                RecordNr = "Berichtsarchiv für Vectron Cloud wurde erstellt"
                If Val(FieldNr) = 5 Then FieldNr = "Ergebnis der Erzeugung des Vectron Cloud Berichtes:"
                If Val(FieldNr) = 6 Then FieldNr = "Zusätzliche Informationen zum Fehler:"

            Case 211
                RecordNr = "Upload zur Vectron Cloud fehlgeschlagen"
                If Val(FieldNr) = 5 Then FieldNr = "Typ des Uploadfehlers:"
                If Val(FieldNr) = 6 Then FieldNr = "Art des Uploads:"
            ' With no branch, RecordNr and FieldNr arrive at the checks below exactly as they came
            ' in. The exception is a FieldNr that already carries a 901 to 903 label, which keeps
            ' that label.
            Case Else

        End Select

        ' Empty labels are replaced so that the output never has a blank column. An empty FieldNr
        ' reaches this point unchanged whenever no branch labelled it, because Val("") is 0.
        If RecordNr = "" Then RecordNr = "???"
        ' The empty checks run before the numeric checks. "???" gives Val 0, so the numeric checks
        ' keep it.
        If FieldNr = "" Then FieldNr = "???"
        ' Any code still numeric at this point had no mapping and is shown as "???". Example:
        ' RecordNr "999" goes through Case Else, stays "999", and Val gives 999. A code that
        ' parses to 0, such as FieldNr "0", is kept as it is. For the same reason a label must
        ' never start with a digit, or it would be replaced here.
        If Val(RecordNr) <> 0 Then RecordNr = "???"
        ' Val reads a leading "&H" as hexadecimal, so a leftover code such as "&H1F" also counts
        ' as numeric and is replaced by "???".
        If Val(FieldNr) <> 0 Then FieldNr = "???"

    End Sub


End Class
