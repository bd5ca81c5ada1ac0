''' <summary>
''' Rewrites the field text of one journal info event into a display label, choosing it by one
''' Select Case on the mode, then by independent If checks on the field number and, for enumerated
''' fields, on the value. Six kinds of field text come from the JournalInfos object held in jnlInfo:
''' reports, programming, tables, key functions, registration errors and general errors. Every other
''' label is a literal inside its case. The only state is that lookup object and the shared
''' CurrentGeneralErrorId, which mode 29 writes. A mode without a Case, such as 55 or 69, matches no
''' branch and leaves all three arguments as they were. Inside a matching case, a field number that
''' no check names is left as well.
''' </summary>
Public Class JournalDetailsEcrInfo
    ''' <summary>
    ''' Per-instance source of the texts for report, programming, table, key-function,
    ''' registration-error and general-error codes. Each is given the Double that Val returns for
    ''' the value.
    ''' </summary>
    Dim jnlInfo As New JournalInfos
    ''' <summary>
    ''' Shared, so all instances read and overwrite the same value. It holds the general error id of
    ''' the latest mode-29 field-5 event handled by any instance. Nothing in this method resets it
    ''' between calls.
    ''' </summary>
    Shared CurrentGeneralErrorId As Integer = 0
    ''' <summary>
    ''' Translates one register info event in place. KIField gets a readable label when the mode,
    ''' the field and, where needed, the value are known. Otherwise it keeps its text, so an unknown
    ''' combination still shows the raw field number. KIValue is rewritten only for mode 4 field 5,
    ''' and KIMode never. All three are read with Val: empty or non-numeric text gives 0 and only
    ''' the leading number counts, so "7abc" gives 7. "5.0" equals 5, while "5.5" matches nothing.
    ''' </summary>
    Public Sub Kasseninfo(ByRef KIMode As Integer, ByRef KIField As String, ByRef KIValue As String)
        ' Every If below re-parses KIField with Val, and KIField may already hold a label set by
        ' an earlier If in the same case. A label is translated again only if it starts with a
        ' number that a later check in that case tests for. The literal labels here start with a
        ' letter or with 0, and no field check uses 0, so at most one of them is applied per call.
        ' New labels must keep to this, or the checks must be ordered so the new label cannot
        ' match again.
        Select Case (Val(KIMode))
            ' These modes share the report lookup and the labels for fields 5 to 8.
            Case 1, 2, 8, 9, 10, 11, 36, 37, 38
                ' The report number in the value selects the text that replaces the field number.
                If Val(KIField) = 5 Then KIField = jnlInfo.EcrInfoReports(Val(KIValue))
                ' Modes 8 and 9 give field 6 the result labels below.
                If Val(KIField) = 6 And Val(KIMode) <> 8 And Val(KIMode) <> 9 Then KIField = "Berichtsebene: "
                ' Fields 7 and 8 get the same label in all nine modes of this case, modes 8 and 9
                ' included. Only field 6 depends on the mode. If the report text set for field 5
                ' starts with 6, 7 or 8, the checks here and below overwrite it with a field
                ' label.
                If Val(KIField) = 7 Then KIField = "Netzadresse: "
                If Val(KIField) = 8 Then KIField = "Z-Zähler: "
                ' For mode 8, the field 6 check above was skipped, so KIField still holds the
                ' number when it is tested here. Example: mode 8, field "6", value "1" gives
                ' "Ergebnis: Druck abgebrochen". A value above 2 keeps the text "6".
                If Val(KIMode) = 8 Then 'SDB-Beitrag 3222
                    If Val(KIField) = 6 Then
                        If Val(KIValue) = 0 Then KIField = "Ergebnis: OK"
                        If Val(KIValue) = 1 Then KIField = "Ergebnis: Druck abgebrochen"
                        If Val(KIValue) = 2 Then KIField = "Ergebnis: Fehler"
                    End If
                End If
                ' Mode 9 names only results 0 and 2. Field "6" with value "1" matches neither
                ' check and keeps "6".
                If Val(KIMode) = 9 Then 'SDB-Beitrag 3433
                    If Val(KIField) = 6 Then
                        If Val(KIValue) = 0 Then KIField = "Ergebnis: OK"
                        If Val(KIValue) = 2 Then KIField = "Ergebnis: Fehler"
                    End If
                End If
            Case 3, 22, 23
                ' The programming lookup works the same way as the report lookup, but for modes 3,
                ' 22 and 23.
                If Val(KIField) = 5 Then KIField = jnlInfo.EcrInfoProgramming(Val(KIValue))
                ' Field 6 is labelled whatever its value is, and the value stays in KIValue. The
                ' label "Intern" starts with a letter, so Val reads it as 0 and no other check
                ' fires on it.
                If Val(KIField) = 6 Then KIField = "Intern"
            ' Mode 4 has two enumerated fields: field 5 holds a shutdown reason and field 6 the
            ' end state. Field 5 is the only place in the method that writes KIValue.
            Case 4
                ' The If checks in a value chain do not stop at a match. A single KIValue gives a
                ' single number, though, so at most one label in the chain can be set. Example:
                ' value "13" sets only "Ausschaltgrund: Watchdog".
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 1 Then KIField = "Ausschaltgrund: SystemRestart"
                    If Val(KIValue) = 2 Then KIField = "Ausschaltgrund: UserReset"
                    If Val(KIValue) = 3 Then KIField = "Ausschaltgrund: HardwareLowBat"
                    If Val(KIValue) = 4 Then KIField = "Ausschaltgrund: SystemLowBatTask"
                    If Val(KIValue) = 5 Then KIField = "Ausschaltgrund: SystemLowBatSleep"
                    If Val(KIValue) = 6 Then KIField = "Ausschaltgrund: SystemLowBatInt"
                    If Val(KIValue) = 7 Then KIField = "Ausschaltgrund: UserOnOffKey"
                    If Val(KIValue) = 8 Then KIField = "Ausschaltgrund: UserModus"
                    If Val(KIValue) = 9 Then KIField = "Ausschaltgrund: HardwareReset"
                    If Val(KIValue) = 10 Then KIField = "Ausschaltgrund: USB ReInit"
                    If Val(KIValue) = 11 Then KIField = "Ausschaltgrund: Fatal Error"
                    If Val(KIValue) = 12 Then KIField = "Ausschaltgrund: ExtPowerFail"
                    If Val(KIValue) = 13 Then KIField = "Ausschaltgrund: Watchdog"
                    If Val(KIValue) = 14 Then KIField = "Ausschaltgrund: System Update"
                    If Val(KIValue) = 15 Then KIField = "Ausschaltgrund: Reboot Timer"
                    If Val(KIValue) = 16 Then KIField = "Ausschaltgrund: Systemfehler"
                    If Val(KIValue) = 17 Then KIField = "Ausschaltgrund: Exception"
                    ' This runs after the reason checks because they read KIValue; moved above
                    ' them, Val would give 0 and no reason would match. Reason 13 gives KIField
                    ' "Ausschaltgrund: Watchdog" and KIValue "(siehe SDB-Beitrag 3534)". For a
                    ' reason outside 1 to 17, KIField keeps the field number while the value is
                    ' still replaced by the reference.
                    KIValue = "(siehe SDB-Beitrag 3534)"
                End If
                ' Only value 1 is named. For field 6, KIValue still holds the caller's text,
                ' because it is replaced only when the field is 5. Value 0 or any other number
                ' leaves "6".
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 1 Then KIField = "Korrekt beendet"
                End If
            ' Labels ending in a colon name only the field; the value itself is left unchanged in
            ' KIValue.
            Case 5
                If Val(KIField) = 5 Then KIField = "Bestellnummer: "
                If Val(KIField) = 6 Then KIField = "Ergebnis (evtl. Fehlercode): "
            ' Mode 6 labels the transfer target in field 5 and the transfer type in field 6.
            Case 6
                If Val(KIField) = 5 Then KIField = "Ziel des Transfers (Bedienernummer): "
                ' Values 0 and 1 are the only named types. An empty or non-numeric value reads as
                ' 0 and shows as a single transfer. Any other number keeps "6".
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 0 Then KIField = "Typ: Einzeltransfer"
                    If Val(KIValue) = 1 Then KIField = "Typ: Transfer aller Tische!"
                End If
            ' Only field 5 is labelled, and the info data itself stays in KIValue for the caller
            ' to show.
            Case 7
                If Val(KIField) = 5 Then KIField = "Infodaten: "
            ' Field 5 carries the article number. Every other field of this mode passes through
            ' unchanged.
            Case 12 'Artikelverkaufsstatistik löschen
                If Val(KIField) = 5 Then KIField = "Artikel Nr.: "
            ' Field 5 is labelled as a level. The level number stays in KIValue.
            Case 13
                If Val(KIField) = 5 Then KIField = "Ebene: "
            ' Modes 14 and 15 share these labels. Fields 5 and 6 are plain labels, while field 7
            ' is an enumerated method code.
            Case 14, 15
                If Val(KIField) = 5 Then KIField = "Bediener: "
                If Val(KIField) = 6 Then KIField = "Vorgang Nr.: "
                ' Methods 1 to 17 are named, one per value. Example: mode 14, field "7", value
                ' "12" gives "Methode: per Z-Bericht". Value 0, a negative value or anything above
                ' 17 keeps "7".
                If Val(KIField) = 7 Then
                    If Val(KIValue) = 1 Then KIField = "Methode: Schlüssel (Touch)"
                    If Val(KIValue) = 2 Then KIField = "Methode: Schlüssel (Nummerisch)"
                    If Val(KIValue) = 3 Then KIField = "Methode: Standard"
                    If Val(KIValue) = 4 Then KIField = "Methode: Tastatur"
                    If Val(KIValue) = 5 Then KIField = "Methode: Externes Gerät / Schankanlage"
                    If Val(KIValue) = 6 Then KIField = "Methode: Automatisch (z.B. per Rechnung)"
                    If Val(KIValue) = 7 Then KIField = "Methode: per Scanner"
                    If Val(KIValue) = 8 Then KIField = "Methode: per Skript"
                    If Val(KIValue) = 9 Then KIField = "Methode: per Skript, ohne Berücksichtigung der Arbeitszeiterfassung"
                    If Val(KIValue) = 10 Then KIField = "Methode: per Timeout"
                    If Val(KIValue) = 11 Then KIField = "Methode: Externer Bediener per Z-Bericht"
                    If Val(KIValue) = 12 Then KIField = "Methode: per Z-Bericht"
                    If Val(KIValue) = 13 Then KIField = "Methode: per Online-Update"
                    If Val(KIValue) = 14 Then KIField = "Methode: per Wechsel in den Infomodus"
                    If Val(KIValue) = 15 Then KIField = "Methode: Chef öffnet Tisch"
                    If Val(KIValue) = 16 Then KIField = "Methode: per Außer Betrieb"
                    If Val(KIValue) = 17 Then KIField = "Methode: per Init"
                End If
            ' All of these modes translate only field 5, naming a table through the table lookup.
            Case 16, 17, 48, 51, 52, 81, 100, 123, 161
                ' Example: mode 48, field "5", value "3" replaces KIField with whatever
                ' EcrInfoTables returns for 3.0. The value text stays in KIValue.
                If Val(KIField) = 5 Then KIField = jnlInfo.EcrInfoTables(Val(KIValue))
            Case 18, 162, 167
                ' The key-function text is prefixed with "Function: ", and the prefix starts with
                ' a letter, so the later field checks do not fire on it.
                If Val(KIField) = 5 Then KIField = "Function: " & jnlInfo.EcrInfoKeyFunctions(Val(KIValue))
                ' The code label takes no value into account. The code itself stays in KIValue.
                If Val(KIField) = 6 Then KIField = "Code: "
                ' The four execution types are 1, 2, 101 and 102. Any other value, including 0 or
                ' an empty text, keeps "7".
                If Val(KIField) = 7 Then
                    ' Values 101 and 102 are the test-function variants of types 1 and 2.
                    If Val(KIValue) = 1 Then KIField = "Ausführungstyp: Standard"
                    If Val(KIValue) = 2 Then KIField = "Ausführungstyp: Privilegiert"
                    If Val(KIValue) = 101 Then KIField = "Ausführungstyp: Standard per Testfunktion gestartet"
                    If Val(KIValue) = 102 Then KIField = "Ausführungstyp: Privilegiert per Testfunktion gestartet"
                End If
                ' Field 8 labels the function number from the master data, and the number stays in
                ' KIValue.
                If Val(KIField) = 8 Then KIField = "Nummer der Funktion (aus den Stammdaten): "
            Case 19
                ' Modes 19 and 20 label their fields identically.
                If Val(KIField) = 5 Then KIField = "Schicht-ID:"
                If Val(KIField) = 6 Then KIField = "Schicht-Start:"
                If Val(KIField) = 7 Then KIField = "Schicht-Ebene:"
            Case 20
                If Val(KIField) = 5 Then KIField = "Schicht-ID:"
                If Val(KIField) = 6 Then KIField = "Schicht-Start:"
                If Val(KIField) = 7 Then KIField = "Schicht-Ebene:"
            ' Mode 21 uses the same three field numbers as modes 19 and 20, but with the shorter
            ' labels "ID:", "Zeit:" and "Ebene:".
            Case 21
                If Val(KIField) = 5 Then KIField = "ID:"
                If Val(KIField) = 6 Then KIField = "Zeit:"
                If Val(KIField) = 7 Then KIField = "Ebene:"
            ' Field 5 names one of six memory service actions, values 1 to 6. Value 0 or any other
            ' number keeps "5", and other fields pass through.
            Case 24
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 1 Then KIField = "Clear memory"
                    If Val(KIValue) = 2 Then KIField = "Delete invalid data"
                    If Val(KIValue) = 3 Then KIField = "Ignore mem. lock"
                    If Val(KIValue) = 4 Then KIField = "Delete hold buffers"
                    If Val(KIValue) = 5 Then KIField = "Load st. keyboard"
                    If Val(KIValue) = 6 Then KIField = "Load st. HW parameters"
                End If
            Case 25
                If Val(KIField) = 5 Then
                    ' The value selects which of the two servers is primary and which is the
                    ' backup.
                    If Val(KIValue) = 0 Then KIField = "Only GC Server 1"
                    ' Example: field "5" with value "3" gives "GC Server = 2 / Backup Server =1".
                    ' Values outside 0 to 3 keep "5".
                    If Val(KIValue) = 1 Then KIField = "GC Server = 1 / Backup Server =2"
                    If Val(KIValue) = 2 Then KIField = "Only GC Server 2"
                    If Val(KIValue) = 3 Then KIField = "GC Server = 2 / Backup Server =1"
                End If
            Case 26
                If Val(KIField) = 5 Then
                    ' An empty value also reads as 0 and shows as "Online".
                    If Val(KIValue) = 0 Then KIField = "Online"
                    If Val(KIValue) = 1 Then KIField = "Offline"
                End If
            ' Unlike modes 25 and 26, value 0 is not named here, so an empty value keeps "5".
            ' Values 1 to 4 name the switching mode.
            Case 27
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 1 Then KIField = "Manuell"
                    If Val(KIValue) = 2 Then KIField = "Auto std."
                    If Val(KIValue) = 3 Then KIField = "Auto reverse"
                    If Val(KIValue) = 4 Then KIField = "GC Server > GC Backup Server (on the fly)"
                End If
            Case 28
                If Val(KIField) = 5 Then
                    ' Every value replaces KIField with the lookup text, and the checks for fields
                    ' 6 to 10 below then re-parse that text.
                    KIField = jnlInfo.EcrInfoRegistrationError(Val(KIValue))
                    ' Placed after the lookup so that code 124 always gets this label, whatever
                    ' the lookup returns for it.
                    If Val(KIValue) = 124 Then KIField = "Abbruch / Fehler / keine Anzeige"
                End If
                ' Fields 6 to 10 are labelled without looking at the value. Example: field "9"
                ' becomes "Key function:" and the key function number stays in KIValue.
                If Val(KIField) = 6 Then KIField = "Net error:"
                If Val(KIField) = 7 Then KIField = "Reg. mode:"
                If Val(KIField) = 8 Then KIField = "Hold buffer:"
                If Val(KIField) = 9 Then KIField = "Key function:"
                If Val(KIField) = 10 Then KIField = "Key code:"
            ' Mode 29 is the only case that writes CurrentGeneralErrorId, and it does so only when
            ' the field is 5.
            Case 29
                If Val(KIField) = 5 Then
                    ' Stored before the lookup call, so the id is kept even if the lookup raises.
                    ' Val returns a Double that is converted implicitly to Integer. Fractions
                    ' round to the nearest even number, so "2.5" gives 2. A number beyond the
                    ' Integer range raises OverflowException before anything is stored.
                    CurrentGeneralErrorId = Val(KIValue)
                    ' The lookup receives the Double from Val, not the stored Integer. For value
                    ' "2.5", CurrentGeneralErrorId becomes 2 while EcrInfoGeneralError is called
                    ' with 2.5.
                    KIField = jnlInfo.EcrInfoGeneralError(Val(KIValue))
                End If
                ' Fields 6 to 9 map in order to placeholders %1 to %4.
                If Val(KIField) = 6 Then KIField = "Platzhalter für %1:"
                If Val(KIField) = 7 Then KIField = "Platzhalter für %2:"
                If Val(KIField) = 8 Then KIField = "Platzhalter für %3:"
                If Val(KIField) = 9 Then KIField = "Platzhalter für %4:"
            ' Same 0 and 1 mapping as mode 26, but with a "Server" prefix. An empty value reads as
            ' 0 and shows "Server online".
            Case 30
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 0 Then KIField = "Server online"
                    If Val(KIValue) = 1 Then KIField = "Server offline"
                End If
            Case 31
                ' Field 5 is the only field labelled in this mode.
                If Val(KIField) = 5 Then KIField = "Artikelnummer:"
            Case 32
                ' Mode 32 labels field 5 as the terminal number and enumerates fields 6 and 7.
                If Val(KIField) = 5 Then KIField = "Terminalnummer:"
                If Val(KIField) = 6 Then
                    ' These are the same terminal fields as in mode 33, except that field 7 here
                    ' means display-only instead of auto restart.
                    If Val(KIValue) = 0 Then KIField = "Im Hintergrund: nein"
                    If Val(KIValue) = 1 Then KIField = "Im Hintergrund: ja"
                End If
                ' Field 7 here is the display-only flag. Values other than 0 and 1 keep "7".
                If Val(KIField) = 7 Then
                    If Val(KIValue) = 0 Then KIField = "Nur Anzeige: nein"
                    If Val(KIValue) = 1 Then KIField = "Nur Anzeige: ja"
                End If
            Case 33
                If Val(KIField) = 5 Then KIField = "Terminalnummer:"
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 0 Then KIField = "Im Hintergrund: nein"
                    If Val(KIValue) = 1 Then KIField = "Im Hintergrund: ja"
                End If
                ' Field 7 here is the auto restart flag, with the same 0 and 1 convention as field
                ' 6.
                If Val(KIField) = 7 Then
                    If Val(KIValue) = 0 Then KIField = "Auto Neustart: nein"
                    If Val(KIValue) = 1 Then KIField = "Auto Neustart: ja"
                End If
            Case 34
                ' The table number is labelled as is, and the table itself stays in KIValue.
                If Val(KIField) = 5 Then KIField = "Tischnummer:"
                If Val(KIField) = 6 Then
                    ' Only print types 12 and 13 are named; any other value leaves the field
                    ' number in KIField.
                    If Val(KIValue) = 12 Then KIField = "Typ: laufender Druck"
                    If Val(KIValue) = 13 Then KIField = "Typ: Abschlussdruck"
                End If
            Case 35
                ' Mode 35 labels the register address and hardware type as plain fields. Field 7
                ' is a status code and field 8 an error number.
                If Val(KIField) = 5 Then KIField = "Kassenadresse: "
                If Val(KIField) = 6 Then KIField = "Hardwaretyp: "
                ' Status codes 0 to 3 are named. An empty value reads as 0 and shows "Status:
                ' Bereit". Any other number keeps "7".
                If Val(KIField) = 7 Then
                    If Val(KIValue) = 0 Then KIField = "Status: Bereit"
                    If Val(KIValue) = 1 Then KIField = "Status: Fehler"
                    If Val(KIValue) = 2 Then KIField = "Status: Aktiv"
                    If Val(KIValue) = 3 Then KIField = "Status: Abgeschlossen"
                End If
                If Val(KIField) = 8 Then KIField = "Fehlernummer: "
            Case 39
                ' Field 5 gives the table and field 6 the memory type. Field 6 always gets one of
                ' two labels, because the If and Else together cover every value.
                If Val(KIField) = 5 Then KIField = "Tabellennummer: "
                If Val(KIField) = 6 Then
                    ' Only 0 counts as a memory type error, and that includes an empty or
                    ' non-numeric value. Any other number gets the plain label.
                    If Val(KIValue) = 0 Then
                        KIField = "Speichertyp: Fehler!"
                    Else
                        KIField = "Speichertyp: "
                    End If
                End If
                ' Fields 7 and 8 are plain labels. Their numbers stay in KIValue.
                If Val(KIField) = 7 Then KIField = "Speicherblock: "
                If Val(KIField) = 8 Then KIField = "Fehlernummer: "
            ' Mode 40 matches mode 39 for fields 5 to 7, but has no check for field 8, so field
            ' "8" keeps its number here.
            Case 40
                If Val(KIField) = 5 Then KIField = "Tabellennummer: "
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 0 Then
                        KIField = "Speichertyp: Fehler!"
                    Else
                        KIField = "Speichertyp: "
                    End If
                End If
                If Val(KIField) = 7 Then KIField = "Speicherblock: "
            Case 41
                ' Only field 5 is labelled, as the task id.
                If Val(KIField) = 5 Then KIField = "Task ID: "
            Case 42, 45, 46
                ' Modes 42, 45 and 46 share the drawer number label and the open-reason codes.
                ' Example: mode 45, field "6", value "99" gives "OpenDrawerByIllegalOpening".
                If Val(KIField) = 5 Then KIField = "Schublade Nr.: "
                If Val(KIField) = 6 Then
                    ' Values 10 to 98 are not named and leave the field number in KIField.
                    If Val(KIValue) = 0 Then KIField = "OpenDrawerByUnknown"
                    If Val(KIValue) = 1 Then KIField = "OpenDrawerByMedia"
                    If Val(KIValue) = 2 Then KIField = "OpenDrawerByMediaBackMoney"
                    If Val(KIValue) = 3 Then KIField = "OpenDrawerByMediaCount"
                    If Val(KIValue) = 4 Then KIField = "OpenDrawerByNoSale"
                    If Val(KIValue) = 5 Then KIField = "OpenDrawerByPaidInOut"
                    If Val(KIValue) = 6 Then KIField = "OpenDrawerByExpenses"
                    If Val(KIValue) = 7 Then KIField = "OpenDrawerByKeyFunc"
                    If Val(KIValue) = 8 Then KIField = "OpenDrawerByScript"
                    If Val(KIValue) = 9 Then KIField = "OpenDrawerByClerkDrawerSelect"
                    If Val(KIValue) = 99 Then KIField = "OpenDrawerByIllegalOpening"
                End If
            Case 43
                ' Modes 43 and 44 have separate cases with the same single label for field 5.
                If Val(KIField) = 5 Then KIField = "Berichts ID: "
            Case 44
                If Val(KIField) = 5 Then KIField = "Berichts ID: "
            Case 47
                ' Only fields 6 and 8 are labelled in mode 47. Fields 5 and 7 keep their numbers.
                If Val(KIField) = 6 Then KIField = "Neuer Wert: "
                If Val(KIField) = 8 Then KIField = "Neue Zeit: "
            Case 49
                ' Mode 49 labels the sub-channel in field 5 and the target address in field 8.
                ' Fields 6 and 7 are enumerated.
                If Val(KIField) = 5 Then KIField = "Sub-Channel: "
                If Val(KIField) = 6 Then
                    ' Only the addresses 230 and 237 are named; other values keep the field
                    ' number.
                    If Val(KIValue) = 230 Then KIField = "Addr. Lanrabex: Netzwerk"
                    If Val(KIValue) = 237 Then KIField = "Addr. Lanrabex: seriell/Pipe"
                End If
                If Val(KIField) = 7 Then
                    ' Only link codes 8 and 12 are named. Example: field "7", value "12" gives
                    ' "Link Aufbau (mit Passwort)". Other codes keep "7".
                    If Val(KIValue) = 8 Then KIField = "Link Aufbau"
                    If Val(KIValue) = 12 Then KIField = "Link Aufbau (mit Passwort)"
                End If
                If Val(KIField) = 8 Then KIField = "Zieladresse VPOS: "
            Case 50
                ' Mode 50 shares fields 5 and 6 with mode 49. Field 7 is a plain protocol mode
                ' label, and field 8 gets a fixed error text whatever the value.
                If Val(KIField) = 5 Then KIField = "Sub-Channel: "
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 230 Then KIField = "Addr. Lanrabex: Netzwerk"
                    If Val(KIValue) = 237 Then KIField = "Addr. Lanrabex: seriell/Pipe"
                End If
                If Val(KIField) = 7 Then KIField = "Protokoll Modus: "
                If Val(KIField) = 8 Then KIField = "Fehler aufgetreten"
            Case 53
                ' Mode 53 labels the invoice number and return value as plain fields. Field 7 says
                ' which store a copy came from.
                If Val(KIField) = 5 Then KIField = "Rechnungsnummer: "
                If Val(KIField) = 6 Then KIField = "Rückgabewert: "
                If Val(KIField) = 7 Then
                    ' Copy sources 1 to 5 are named. Value 0 or a larger number keeps "7".
                    If Val(KIValue) = 1 Then KIField = "Kopie aus Bonbuffer"
                    If Val(KIValue) = 2 Then KIField = "Kopie aus Standard Journal"
                    If Val(KIValue) = 3 Then KIField = "Kopie aus konsolidierten Journal"
                    If Val(KIValue) = 4 Then KIField = "Kopie aus Rechnungsbackup"
                    If Val(KIValue) = 5 Then KIField = "Kopie aus Rechnungsbackup (Taste)"
                End If
            Case 54
                ' Field 5 holds the operator authorised by key and field 6 the transaction number.
                ' Both are plain labels.
                If Val(KIField) = 5 Then KIField = "per Schlüssel auth. Bediener: "
                If Val(KIField) = 6 Then KIField = "Vorgang Nr.: "
            Case 56
                If Val(KIField) = 5 Then
                    ' Only code 218 and codes 270 to 276 are named; other codes leave the field
                    ' number.
                    If Val(KIValue) = 218 Then KIField = "Fehler"
                    If Val(KIValue) = 270 Then KIField = "Mailbox fast voll"
                    If Val(KIValue) = 271 Then KIField = "Mailbox voll"
                    If Val(KIValue) = 272 Then KIField = "Emfangstabelle voll"
                    If Val(KIValue) = 273 Then KIField = "Ungülige Nachricht"
                    If Val(KIValue) = 274 Then KIField = "Keine Nachrichten ID verfügbar"
                    If Val(KIValue) = 275 Then KIField = "Ungültige Daten"
                    If Val(KIValue) = 276 Then KIField = "Empfangs-Timeout"
                End If
                If Val(KIField) = 6 Then KIField = "Info-Daten 2: "
                If Val(KIField) = 7 Then KIField = "Info-Daten 3: "
            Case 57
                ' Field 5 names the error source, with values 1 to 3. Field 6 is a plain date and
                ' time label. Field 7 names the cause, with values 1 and 2.
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 1 Then KIField = "Fehlerquelle: Netz-Programmierung"
                    If Val(KIValue) = 2 Then KIField = "Fehlerquelle: Netz-Uhrzeitserver"
                    If Val(KIValue) = 3 Then KIField = "Fehlerquelle: LanraBex"
                End If
                If Val(KIField) = 6 Then KIField = "Fehlerhaftes Datum mit Uhrzeit:"
                If Val(KIField) = 7 Then
                    If Val(KIValue) = 1 Then KIField = "Fehlerursache: Zeitbasierte Lizenz"
                    If Val(KIValue) = 2 Then KIField = "Fehlerursache: myVectron Lizenzierung aktiviert"
                End If
            Case 58
                If Val(KIField) = 5 Then
                    ' Values 1 to 24 each name one fiscal journal action; any other value keeps
                    ' the field number.
                    If Val(KIValue) = 1 Then KIField = "Laufendes Fiskaljnl."
                    If Val(KIValue) = 2 Then KIField = "Abgeschl. Fiskaljnl."
                    If Val(KIValue) = 3 Then KIField = "Laufendes Fiskaljnl.: Daten anzeigen"
                    If Val(KIValue) = 4 Then KIField = "Laufendes Fiskaljnl.: In Datei schreiben"
                    If Val(KIValue) = 5 Then KIField = "Abgeschl. Fiskaljnl.: Daten anzeigen"
                    If Val(KIValue) = 6 Then KIField = "Abgeschl. Fiskaljnl.: In Datei schreiben"
                    If Val(KIValue) = 7 Then KIField = "Abgeschl. Fiskaljnl.: neue i. Datei schrei."
                    If Val(KIValue) = 8 Then KIField = "Abgeschl. Fiskaljnl.: neue i. Datei schrei. & Z"
                    If Val(KIValue) = 9 Then KIField = "Abgeschl. Fiskaljnl.: Alte Daten Z-stellen"
                    If Val(KIValue) = 10 Then KIField = "Abgeschl. Fiskaljnl.: Z-Stellung n. Datum"
                    If Val(KIValue) = 11 Then KIField = "CurrentToLanraBex"
                    If Val(KIValue) = 12 Then KIField = "SavedToLanraBex"
                    If Val(KIValue) = 13 Then KIField = "SavedToLanraBexNew"
                    If Val(KIValue) = 14 Then KIField = "SavedToLanraBexNewAndZero"
                    If Val(KIValue) = 15 Then KIField = "Laufendes Fiskaljnl.: Exportieren"
                    If Val(KIValue) = 16 Then KIField = "Abgeschl. Fiskaljnl.: Export nach Datum"
                    If Val(KIValue) = 17 Then KIField = "Abgeschl. Fiskaljnl.: Datei vom Speichermedium anzeigen"
                    If Val(KIValue) = 18 Then KIField = "Laufendes Fiskaljnl.: Datei vom Speichermedium anzeigen"
                    If Val(KIValue) = 19 Then KIField = "Abgeschl. Fiskaljnl.: Daten Z-stellen"
                    If Val(KIValue) = 20 Then KIField = "Abgeschl. Fiskaljnl.: Z-Stellung bis Block"
                    If Val(KIValue) = 21 Then KIField = "Abgeschl. Fiskaljnl.: Exportieren"
                    If Val(KIValue) = 22 Then KIField = "Abgeschl. Fiskaljnl.: Export nach Block"
                    If Val(KIValue) = 23 Then KIField = "Laufendes Fiskaljnl.: Exportieren (xml)"
                    If Val(KIValue) = 24 Then KIField = "Abgeschl. Fiskaljnl.: Alle exportieren (xml)"
                End If
                ' The same 1 to 3 origin codes are used by modes 58, 59 and 60.
                If Val(KIField) = 7 Then
                    ' Example: mode 58, field "7", value "2" gives "Ausgeführt durch Netz". Value
                    ' 0 or above 3 keeps "7".
                    If Val(KIValue) = 1 Then KIField = "Ausgeführt durch Kasse"
                    If Val(KIValue) = 2 Then KIField = "Ausgeführt durch Netz"
                    If Val(KIValue) = 3 Then KIField = "Ausgeführt durch Lanrabex"
                End If
            Case 59
                ' An empty or non-numeric value reads as 0 and shows "Fehler". Only value 1 gives
                ' "OK", and values 2 and up keep "5".
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 0 Then KIField = "Fehler"
                    If Val(KIValue) = 1 Then KIField = "OK"
                End If
                ' The block id is labelled as is and stays in KIValue.
                If Val(KIField) = 6 Then KIField = "Block-ID:"
                If Val(KIField) = 7 Then
                    If Val(KIValue) = 1 Then KIField = "Ausgeführt durch Kasse"
                    If Val(KIValue) = 2 Then KIField = "Ausgeführt durch Netz"
                    If Val(KIValue) = 3 Then KIField = "Ausgeführt durch Lanrabex"
                End If
            ' Mode 60 matches mode 59 except that field 6 is labelled as a point in time instead
            ' of a block id.
            Case 60
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 0 Then KIField = "Fehler"
                    If Val(KIValue) = 1 Then KIField = "OK"
                End If
                If Val(KIField) = 6 Then KIField = "Zeitpunkt:"
                If Val(KIField) = 7 Then
                    If Val(KIValue) = 1 Then KIField = "Ausgeführt durch Kasse"
                    If Val(KIValue) = 2 Then KIField = "Ausgeführt durch Netz"
                    If Val(KIValue) = 3 Then KIField = "Ausgeführt durch Lanrabex"
                End If
            Case 61, 62
                ' Modes 61 and 62 label only field 5, the station number.
                If Val(KIField) = 5 Then KIField = "Stationsnummer:"
            Case 63
                ' Status change reasons 1 to 5 are named. Fields 6 to 10 are labelled without
                ' regard to the value, and fields 8 and 10 get the same fixed text.
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 1 Then KIField = "Statusänderung: Manuell (Tisch freigegeben!)"
                    If Val(KIValue) = 2 Then KIField = "Statusänderung: Durch Fehler"
                    If Val(KIValue) = 3 Then KIField = "Statusänderung: Gelöscht"
                    If Val(KIValue) = 4 Then KIField = "Statusänderung: Normale Statusänderung"
                    If Val(KIValue) = 5 Then KIField = "Statusänderung: ~Recycled~ Tischanforderung durch die selbe Kasse"
                End If
                If Val(KIField) = 6 Then KIField = "alte Kassen Nr.:"
                If Val(KIField) = 7 Then KIField = "neue Kassen Nr.:"
                If Val(KIField) = 8 Then KIField = "nicht benutzt"
                If Val(KIField) = 9 Then KIField = "Tischnummer:"
                If Val(KIField) = 10 Then KIField = "nicht benutzt"
            Case 64
                ' Mode 64 labels fields 5 to 8 as plain fields. None of them depends on the value.
                If Val(KIField) = 5 Then KIField = "Tabelle Nr.:"
                If Val(KIField) = 6 Then KIField = "Ebene:"
                If Val(KIField) = 7 Then KIField = "Hilfs-Tabelle:"
                If Val(KIField) = 8 Then KIField = "Fehlercode:"
            Case 65
                ' Mode 65 compares the sending register and transaction with the ones recorded in
                ' the table, in fields 5 to 8. Fields 9 and 10 carry the table number and balance.
                If Val(KIField) = 5 Then KIField = "sendende Kasse:"
                If Val(KIField) = 6 Then KIField = "Vorgang der sendenden Kasse:"
                If Val(KIField) = 7 Then KIField = "im Tisch vermerkte Kasse:"
                If Val(KIField) = 8 Then KIField = "im Tisch vermerkter Vorgang:"
                If Val(KIField) = 9 Then KIField = "Tischnummer:"
                If Val(KIField) = 10 Then KIField = "Saldo:"
            Case 66
                ' Field 5 is the order number and field 6 the order factor. Mode 67 below labels
                ' only the order number.
                If Val(KIField) = 5 Then KIField = "Bestellung Nr.:"
                If Val(KIField) = 6 Then KIField = "Bestellfaktor:"
            Case 67
                If Val(KIField) = 5 Then KIField = "Bestellung Nr.:"
            Case 68
                ' Only field 5, the port number, is labelled.
                If Val(KIField) = 5 Then KIField = "Port Nr.:"
            Case 70
                ' Only field 5, the target register number, is labelled.
                If Val(KIField) = 5 Then KIField = "Zielkasse Nr.:"
            Case 78, 79, 80
                ' Modes 78 to 80 label fields 5 and 7. Field 6 has no check and keeps its number.
                If Val(KIField) = 5 Then KIField = "Tabellennummer:"
                If Val(KIField) = 7 Then KIField = "Ebene Nr.:"
            Case 82
                ' Modes 82 and 83 differ only in field 6, which is a result here and a macro line
                ' in mode 83.
                If Val(KIField) = 5 Then KIField = "Makronummer:"
                If Val(KIField) = 6 Then KIField = "Ergebnis:"
                If Val(KIField) = 7 Then KIField = "Vorgangsnummer:"
            Case 83
                If Val(KIField) = 5 Then KIField = "Makronummer:"
                If Val(KIField) = 6 Then KIField = "Makrozeile:"
                If Val(KIField) = 7 Then KIField = "Vorgangsnummer:"
            Case 84
                ' Mode 84 labels the error number, kind and script type. Mode 85 below labels only
                ' the error number.
                If Val(KIField) = 5 Then KIField = "Fehler Nr.:"
                If Val(KIField) = 6 Then KIField = "Art des Fehlers:"
                If Val(KIField) = 7 Then KIField = "Typ des Skriptes:"
            Case 85
                If Val(KIField) = 5 Then KIField = "Fehler Nr.:"
            Case 86, 87, 88, 89
                ' Modes 86 to 91 also label fields 3 and 4, which all other modes leave untouched.
                If Val(KIField) = 3 Then KIField = "Tisch Nr.:"
                If Val(KIField) = 4 Then KIField = "ID:"
                If Val(KIField) = 5 Then KIField = "Print Type:"
                If Val(KIField) = 6 Then KIField = "Receipt Type:"
                If Val(KIField) = 7 Then KIField = "Receipt Main No"
                If Val(KIField) = 8 Then KIField = "Printer List"
                If Val(KIField) = 9 Then KIField = "Kasse Nr.:"
                If Val(KIField) = 10 Then KIField = "Info1:"
            Case 90, 91
                ' For modes 90 and 91, fields 3 to 7 are labelled. Field 8 and above keep their
                ' numbers.
                If Val(KIField) = 3 Then KIField = "Printer:"
                If Val(KIField) = 4 Then KIField = "Master Print Job:"
                If Val(KIField) = 5 Then KIField = "Subjob:"
                If Val(KIField) = 6 Then KIField = "Kasse Nr.:"
                If Val(KIField) = 7 Then KIField = "Info1:"
            Case 94
                ' Values 0 to 14 each name one item. An empty value reads as 0 and shows
                ' "DumpLoad", and values above 14 keep "5".
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 0 Then KIField = "DumpLoad"
                    If Val(KIValue) = 1 Then KIField = "FlashLoad"
                    If Val(KIValue) = 2 Then KIField = "LicenseClientCount"
                    If Val(KIValue) = 3 Then KIField = "ProgCall"
                    If Val(KIValue) = 4 Then KIField = "Config"
                    If Val(KIValue) = 5 Then KIField = "ProgHandle"
                    If Val(KIValue) = 6 Then KIField = "RemoteConnection"
                    If Val(KIValue) = 7 Then KIField = "SocketDumpLoad"
                    If Val(KIValue) = 8 Then KIField = "TaskCRC"
                    If Val(KIValue) = 9 Then KIField = "NoTaskStart"
                    If Val(KIValue) = 10 Then KIField = "FatalErrorShow"
                    If Val(KIValue) = 11 Then KIField = "TouchScreen"
                    If Val(KIValue) = 12 Then KIField = "DumpWriter"
                    If Val(KIValue) = 13 Then KIField = "FatalError"
                    If Val(KIValue) = 14 Then KIField = "ScriptAPI"
                End If
            Case 95
                ' Mode 95 labels fields 5 to 7 as plain fields. Their values are unchanged.
                If Val(KIField) = 5 Then KIField = "Artikelnummer:"
                If Val(KIField) = 6 Then KIField = "Schanktreiber Nr.:"
                If Val(KIField) = 7 Then KIField = "Fehlernummer:"
            Case 96
                ' Field 5 is the operator and field 7 the drawer number. Field 6 names the kind of
                ' assignment.
                If Val(KIField) = 5 Then KIField = "Bediener-Nummer:"
                If Val(KIField) = 6 Then
                    ' Assignment codes 0 to 5 are named. An empty value reads as 0 and shows
                    ' "Schublade abgemeldet".
                    If Val(KIValue) = 0 Then KIField = "Schublade abgemeldet"
                    If Val(KIValue) = 1 Then KIField = "Standardzuordnung Multi"
                    If Val(KIValue) = 2 Then KIField = "Standardzuordnung Single"
                    If Val(KIValue) = 3 Then KIField = "Zuordnung als Schubladen-Master"
                    If Val(KIValue) = 4 Then KIField = "Zuordnung als zusätzlicher Kassierer für diese Lade"
                    If Val(KIValue) = 5 Then KIField = "Zuordnung per Skript"
                End If
                If Val(KIField) = 7 Then KIField = "Schubladennummer:"
            Case 97
                If Val(KIField) = 5 Then
                    ' Codes 0 to 4 are named. An empty value reads as 0 and shows "Init", and
                    ' codes above 4 keep "5".
                    If Val(KIValue) = 0 Then KIField = "Init"
                    If Val(KIValue) = 1 Then KIField = "Edit"
                    If Val(KIValue) = 2 Then KIField = "Build"
                    If Val(KIValue) = 3 Then KIField = "Delete"
                    If Val(KIValue) = 4 Then KIField = "Rescue"
                End If
            Case 98
                ' Mode 98 labels the major version, timestamp and minor version, in fields 5, 6
                ' and 7.
                If Val(KIField) = 5 Then KIField = "Major Version:"
                If Val(KIField) = 6 Then KIField = "Timestamp:"
                If Val(KIField) = 7 Then KIField = "Minor Version:"
            Case 99
                If Val(KIField) = 5 Then
                    ' Field 5 uses the same 0 and 1 result convention as modes 59 and 60.
                    If Val(KIValue) = 0 Then KIField = "Fehler"
                    If Val(KIValue) = 1 Then KIField = "OK"
                End If
                If Val(KIField) = 6 Then KIField = "UpToBlockNo:"
                If Val(KIField) = 7 Then
                    ' Unlike modes 58 to 60, this origin code also names 0.
                    If Val(KIValue) = 0 Then KIField = "ActionBy: None"
                    If Val(KIValue) = 1 Then KIField = "ActionBy: ECR"
                    If Val(KIValue) = 2 Then KIField = "ActionBy: Net"
                    If Val(KIValue) = 3 Then KIField = "ActionBy: LanraBex"
                End If
            Case 101
                ' Mode 101 labels fields 5 to 7 as plain fields. The error kind in field 5 is not
                ' enumerated.
                If Val(KIField) = 5 Then KIField = "Kind of Error:"
                If Val(KIField) = 6 Then KIField = "last log size:"
                If Val(KIField) = 7 Then KIField = "Current Mem used:"
            Case 105
                If Val(KIField) = 5 Then KIField = "ECR no:"
                ' Codes 0 to 6 are named, and codes 2 and 4 give the same text, so the label alone
                ' does not tell them apart. An empty value reads as 0 and shows "gap".
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 0 Then KIField = "gap"
                    If Val(KIValue) = 1 Then KIField = "wrong data"
                    If Val(KIValue) = 2 Then KIField = "wrong data (temp)"
                    If Val(KIValue) = 3 Then KIField = "first entry"
                    If Val(KIValue) = 4 Then KIField = "wrong data (temp)"
                    If Val(KIValue) = 5 Then KIField = "first entry (temp)"
                    If Val(KIValue) = 6 Then KIField = "Reset"
                End If
                If Val(KIField) = 7 Then KIField = "new Id:"
                If Val(KIField) = 8 Then KIField = "last Id:"
            Case 107
                ' Mode 107 labels macro number, result and macro line. The values stay in KIValue.
                If Val(KIField) = 5 Then KIField = "Makro Nr.:"
                If Val(KIField) = 6 Then KIField = "Ergebnis:"
                If Val(KIField) = 7 Then KIField = "Makro Zeile Nr.:"
            Case 113
                ' Modes 113 and 114 share field 5. Field 6 is a backup attempt in mode 113 and a
                ' completed backup in mode 114.
                If Val(KIField) = 5 Then KIField = "Sicherungsebene:"
                If Val(KIField) = 6 Then KIField = "Datum/Uhrzeit des Sicherungsversuchs:"
            Case 114
                If Val(KIField) = 5 Then KIField = "Sicherungsebene:"
                If Val(KIField) = 6 Then KIField = "Datum/Uhrzeit der Sicherung:"
            Case 145
                If Val(KIField) = 5 Then
                    ' Field 5 names modes 1 to 4 and field 6 names release sources 1 to 6. In both
                    ' fields, value 0 or a larger number keeps the field number.
                    If Val(KIValue) = 1 Then KIField = "Mode: All, without printer"
                    If Val(KIValue) = 2 Then KIField = "Mode: Without display and printer"
                    If Val(KIValue) = 3 Then KIField = "Mode: Without display, with printer"
                    If Val(KIValue) = 4 Then KIField = "Mode: All with printer"
                End If
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 1 Then KIField = "External release: Net"
                    If Val(KIValue) = 2 Then KIField = "External release: Commander"
                    If Val(KIValue) = 3 Then KIField = "External release: Script"
                    If Val(KIValue) = 4 Then KIField = "External release: Uplink"
                    If Val(KIValue) = 5 Then KIField = "External release: IP address changed"
                    If Val(KIValue) = 6 Then KIField = "External release: EasyMode"
                End If
            Case 151
                If Val(KIField) = 5 Then
                    ' The "NN" in these labels is part of the text and is not filled in here.
                    If Val(KIValue) = 778 Then KIField = "Bericht NN: Z ohne Buchungssperre!"
                    If Val(KIValue) = 779 Then KIField = "Buchungssperre durch Kasse NN aufgehoben"
                End If
                ' Fields 6 to 8 are labelled without regard to the value.
                If Val(KIField) = 6 Then KIField = "Nummer:"
                If Val(KIField) = 7 Then KIField = "Berichtsebene:"
                If Val(KIField) = 8 Then KIField = "Z-Stellung ausgelöst durch::"
            Case 153
                If Val(KIField) = 5 Then
                    ' Fields 5 and 6 share the same mapping: 1 gives "Sales and Discounts" and 2
                    ' gives "All". Field 7 is a plain label.
                    If Val(KIValue) = 1 Then KIField = "Sales and Discounts"
                    If Val(KIValue) = 2 Then KIField = "All"
                End If
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 1 Then KIField = "Sales and Discounts"
                    If Val(KIValue) = 2 Then KIField = "All"
                End If
                If Val(KIField) = 7 Then KIField = "Holdbuffer no.:"
            Case 156
                If Val(KIField) = 5 Then
                    ' Values 1 to 3 are named. Any other value keeps "5".
                    If Val(KIValue) = 1 Then KIField = "Abrechnung Kasse gesperrt "
                    If Val(KIValue) = 2 Then KIField = "Abrechnung Kasse entsperrt"
                    If Val(KIValue) = 3 Then KIField = "Abrechnung Fehler"
                End If
            Case 174
                ' Mode 174 labels only field 4, the print job number. Field 5 and the rest keep
                ' their numbers.
                If Val(KIField) = 4 Then KIField = "Nummer des Druckjobs:"
            Case 175
                If Val(KIField) = 5 Then
                    ' Values 1 to 7 each name one memory check failure. Value 0 or a larger number
                    ' keeps "5".
                    If Val(KIValue) = 1 Then KIField = "Fehler beim Lesen des SRAM Headers"
                    If Val(KIValue) = 2 Then KIField = "Ungültige Header-Version"
                    If Val(KIValue) = 3 Then KIField = "Ungültige Header-Größe"
                    If Val(KIValue) = 4 Then KIField = "Datum des Headers weicht vom Vergleichsdatum ab"
                    If Val(KIValue) = 5 Then KIField = "Fehler in einem SRAM-Block"
                    If Val(KIValue) = 6 Then KIField = "Ungültige SRAM-Größe"
                    If Val(KIValue) = 7 Then KIField = "SRAM(-Datei) kann nicht angelegt werden"
                End If
            Case 176
                ' Value 1 is not named and keeps the field number.
                If Val(KIField) = 5 Then
                    If Val(KIValue) = 0 Then KIField = "Ursache: Aufgehoben"
                    If Val(KIValue) = 2 Then KIField = "Ursache: Fortgesetzt"
                End If
            Case 178
                ' Only field 5 is labelled, with the count of written records.
                If Val(KIField) = 5 Then KIField = "Anzahl Datensätze (geschriebener Lizenzinformationen):"
            Case 179
                If Val(KIField) = 5 Then
                    ' Values 1 to 9 each name one reason the print was suppressed. Other values
                    ' keep "5".
                    If Val(KIValue) = 1 Then KIField = "Wartungsparameter 'Kein Druck' ist gesetzt"
                    If Val(KIValue) = 2 Then KIField = "Druck wurde über die Taste 'Kein Druck' (Bon/Rechnung) unterdrückt"
                    If Val(KIValue) = 3 Then KIField = "Der Druck wurde durch die zugehörige Bedienereinstellung verhindert (Bon/Rechnung)"
                    If Val(KIValue) = 4 Then KIField = "Dem ausgewählten Drucker ist keine serielle Schnittstelle zugeordnet"
                    If Val(KIValue) = 5 Then KIField = "Ein Skript hat den Druck abgebrochen"
                    If Val(KIValue) = 6 Then KIField = "Bonbuffer voll (das Drucker-Record kann nicht mehr eingefügt werden)"
                    If Val(KIValue) = 7 Then KIField = "Kein Rechnungsdruck aktiv"
                    If Val(KIValue) = 8 Then KIField = "Kein gültiger Drucker zugeordnert"
                    If Val(KIValue) = 9 Then KIField = "'Exklusiv nutzen' konnte nicht gesetzt werden"
                End If
            Case 180
                ' Mode 180 labels fields 5 to 10 as plain fields. All the numbers stay in KIValue.
                If Val(KIField) = 5 Then KIField = "Nummer des zugehörigen Druckerfehlertexts:"
                If Val(KIField) = 6 Then KIField = "Druckernummer:"
                If Val(KIField) = 7 Then KIField = "Fehlernummer des Druckvorgangs:"
                If Val(KIField) = 8 Then KIField = "Umleitungs-Modus:"
                If Val(KIField) = 9 Then KIField = "Bonnummer:"
                If Val(KIField) = 10 Then KIField = "Bontyp:"
            Case 181, 182, 183
                ' Modes 181 to 183 share these three labels.
                If Val(KIField) = 5 Then KIField = "Letzte Transaktions-Id:"
                If Val(KIField) = 6 Then KIField = "Zeitpunkt:"
                If Val(KIField) = 7 Then KIField = "Task-Id:"
            Case 184, 185
                ' Modes 184 and 185 label fields 5 and 6 only.
                If Val(KIField) = 5 Then KIField = "Art der Aktion:"
                If Val(KIField) = 6 Then KIField = "ID der Programmierfunktion:"
            Case 186
                ' Only fields 6 and 7, old and new serial number, are labelled. Field 5 keeps its
                ' number.
                If Val(KIField) = 6 Then KIField = "Alte Seriennummer:"
                If Val(KIField) = 7 Then KIField = "Neue Seriennummer:"
            Case 190, 191
                ' Modes 190 and 191 label fields 6 and 7, the last known time and the new time.
                If Val(KIField) = 6 Then KIField = "letzte bekannte Zeit:"
                If Val(KIField) = 7 Then KIField = "neue Zeit:"
            Case 200
                If Val(KIField) = 5 Then
                    ' Values 1 to 3 name the backup kind. Field 6 is a plain result label.
                    If Val(KIValue) = 1 Then KIField = "Online Backup des abgeschlossenen Fiskaljournals"
                    If Val(KIValue) = 2 Then KIField = "Online Backup des TSE Backups"
                    If Val(KIValue) = 3 Then KIField = "myVectron POS Backup (Dump Sicherung)"
                End If
                If Val(KIField) = 6 Then KIField = "Ergebnis der Erstellung des myVectron Kassen Backup Dumps:"
            Case 201
                ' Only field 5 is labelled, with the number of an internal failure text.
                If Val(KIField) = 5 Then KIField = "Internal failure text no:"
            Case 202
                If Val(KIField) = 5 Then
                    ' The generic heading is set first so that libcurl codes not listed below
                    ' still get a label; the listed CURLcode numbers overwrite it. Value 28 gives
                    ' "Operation timeout", while value 35 keeps "libcurl Error:".
                    KIField = "libcurl Error:" ' Socket Fehler
                    If Val(KIValue) = 5 Then KIField = "Couldn't resolve proxy"
                    If Val(KIValue) = 6 Then KIField = "Couldn't resolve host"
                    If Val(KIValue) = 7 Then KIField = "Failed to connect to host or proxy"
                    If Val(KIValue) = 25 Then KIField = "Failed starting the upload"
                    If Val(KIValue) = 28 Then KIField = "Operation timeout"
                    If Val(KIValue) = 55 Then KIField = "Failed sending network data"
                End If
                ' Field 6 is labelled whatever its value is. A field 5 label cannot reach this
                ' check, because each one starts with a letter.
                If Val(KIField) = 6 Then KIField = "Error-Text ID:"
            Case 203
                If Val(KIField) = 5 Then
                    ' Values 1 to 3 name the transaction step. Fields 6 and 7 carry the hardware
                    ' and converted error codes.
                    If Val(KIValue) = 1 Then KIField = "Transaktionsstart"
                    If Val(KIValue) = 2 Then KIField = "Update der Transaktion"
                    If Val(KIValue) = 3 Then KIField = "Abschluss einer Transaktion"
                End If
                If Val(KIField) = 6 Then KIField = "TSE hardware error code:"
                If Val(KIField) = 7 Then KIField = "TSE converted error code:"
            Case 204
                If Val(KIField) = 5 Then
                    ' Only values 1 and 2 are named. Any other value keeps "5".
                    If Val(KIValue) = 1 Then KIField = "HTTP Proxy fehlerhaft"
                    If Val(KIValue) = 2 Then KIField = "Nameserver nicht eingerichtet"
                End If
            Case 205
                ' Mode 205 labels fields 5 to 11 without regard to the value, and fields 8 and 10
                ' share the same text.
                If Val(KIField) = 5 Then KIField = "ECR no.:"
                If Val(KIField) = 6 Then KIField = "Lock ECR no.:"
                If Val(KIField) = 7 Then KIField = "Lock Holdbuffer no.:"
                If Val(KIField) = 8 Then KIField = "Keine Daten:"
                If Val(KIField) = 9 Then KIField = "Accounting type:"
                If Val(KIField) = 10 Then KIField = "Keine Daten:"
                If Val(KIField) = 11 Then KIField = "Accounting no.:"
            Case 206
                ' Only field 5 is labelled.
                If Val(KIField) = 5 Then KIField = "Intern:"
            Case 207
                If Val(KIField) = 5 Then
                    ' Values 1 to 3 follow the stages of a diagnostic file. Other values keep "5".
                    If Val(KIValue) = 1 Then KIField = "Diagnosedatei angefordert"
                    If Val(KIValue) = 2 Then KIField = "Diagnosedatei erstellt"
                    If Val(KIValue) = 3 Then KIField = "Diagnosedatei wurde hochgeladen"
                End If
            Case 208
                ' Modes 208 and 209 have separate cases with the same single label for field 6.
                ' Field 5 keeps its number.
                If Val(KIField) = 6 Then KIField = "Zeitpunkt des Ereignisses:"
            Case 209
                If Val(KIField) = 6 Then KIField = "Zeitpunkt des Ereignisses:"
            Case 210
                ' Both fields are plain labels, and their values stay in KIValue.
                If Val(KIField) = 5 Then KIField = "Ergebnis:"
                If Val(KIField) = 6 Then KIField = "Zusätzliche Informationen zum Fehler:"
            Case 211
                If Val(KIField) = 5 Then
                    ' Field 5 and field 6 number the same upload kinds differently. Field 5 uses 7
                    ' to 12 plus 15, and field 6 uses 1 to 6. So value 9 in field 5 and value 3 in
                    ' field 6 both read "Fiscal journal".
                    If Val(KIValue) = 7 Then KIField = "Financial report"
                    If Val(KIValue) = 8 Then KIField = "Report of report archives"
                    If Val(KIValue) = 9 Then KIField = "Fiscal journal"
                    If Val(KIValue) = 10 Then KIField = "TSE backup"
                    If Val(KIValue) = 11 Then KIField = "Backup dump"
                    If Val(KIValue) = 12 Then KIField = "Diagnostic file"
                    If Val(KIValue) = 15 Then KIField = "Invalid upload data"
                End If
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 1 Then KIField = "Financial report"
                    If Val(KIValue) = 2 Then KIField = "Report of report archives"
                    If Val(KIValue) = 3 Then KIField = "Fiscal journal"
                    If Val(KIValue) = 4 Then KIField = "TSE backup"
                    If Val(KIValue) = 5 Then KIField = "Backup dump"
                    If Val(KIValue) = 6 Then KIField = "Diagnostic file"
                End If
            Case 213
                ' Modes 213 to 215 each label only field 5.
                If Val(KIField) = 5 Then KIField = "Mem Sync Failure Count:"
            Case 214
                If Val(KIField) = 5 Then KIField = "Closure Number:"
            Case 215
                If Val(KIField) = 5 Then KIField = "ClosureN umber:"
            Case 217
                If Val(KIField) = 5 Then KIField = "Nummer der Vorbestellung:"
            Case 218
                If Val(KIField) = 5 Then KIField = "0-Off / 1-On:"
            Case 219
                ' Fields 5 to 9 are plain labels, and fields 8 and 9 share the same text.
                If Val(KIField) = 5 Then KIField = "Delivery Note Number:"
                If Val(KIField) = 6 Then KIField = "Reg Result:"
                If Val(KIField) = 7 Then KIField = "Copy Type:"
                If Val(KIField) = 8 Then KIField = "Intern:"
                If Val(KIField) = 9 Then KIField = "Intern:"
            Case 221, 227
                If Val(KIField) = 5 Then
                    ' An empty or non-numeric value reads as 0 and so as "Letzte Transaktion nicht
                    ' gebucht".
                    If Val(KIValue) = 0 Then KIField = "Letzte Transaktion nicht gebucht"
                    If Val(KIValue) = 1 Then KIField = "Letzte Transaktion gebucht"
                End If
                ' Fields 6 to 10 are labelled whatever their values are.
                If Val(KIField) = 6 Then KIField = "DrvNo (Nummer in der EFT Tabelle):"
                If Val(KIField) = 7 Then KIField = "SubType (Tidypay, oder EPay):"
                If Val(KIField) = 8 Then KIField = "Error Id:"
                If Val(KIField) = 9 Then KIField = "Transaktions Nummer:"
                If Val(KIField) = 10 Then KIField = "Betrag:"
            Case 222
                If Val(KIField) = 5 Then
                    ' Values 1 to 4 name the payment operation. Field 6 has no check and keeps its
                    ' number. Fields 7 to 9 are plain labels.
                    If Val(KIValue) = 1 Then KIField = "Zahlung"
                    If Val(KIValue) = 2 Then KIField = "Rücknahme"
                    If Val(KIValue) = 3 Then KIField = "Gutschrift"
                    If Val(KIValue) = 4 Then KIField = "Kassenschnitt"
                End If
                If Val(KIField) = 7 Then KIField = "EFT number:"
                If Val(KIField) = 8 Then KIField = "Transaction id:"
                If Val(KIField) = 9 Then KIField = "Amount of payment / refund:"
            Case 223
                If Val(KIField) = 5 Then
                    ' Field 5 names the previous lock and field 6 the new lock, both with lock
                    ' types 1 to 4. Field 8 has no check in mode 223.
                    If Val(KIValue) = 1 Then KIField = "Bisheriger Verbuchungslock - Lock für lokale Berichte"
                    If Val(KIValue) = 2 Then KIField = "Bisheriger Verbuchungslock - Lock für Berichte im Netz "
                    If Val(KIValue) = 3 Then KIField = "Bisheriger Verbuchungslock - Lock per LANRABEX"
                    If Val(KIValue) = 4 Then KIField = "Bisheriger Verbuchungslock - Lock durch Umsätze löschen"
                End If
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 1 Then KIField = "Neuer Verbuchungslock - Lock für lokale Berichte"
                    If Val(KIValue) = 2 Then KIField = "Neuer Verbuchungslock - Lock für Berichte im Netz "
                    If Val(KIValue) = 3 Then KIField = "Neuer Verbuchungslock - Lock per LANRABEX"
                    If Val(KIValue) = 4 Then KIField = "Neuer Verbuchungslock - Lock durch Umsätze löschen"
                End If
                If Val(KIField) = 7 Then KIField = "Lock für die Fiskalberichte:"
                If Val(KIField) = 9 Then KIField = "Es handelt sich um eine Lock-Freigabe:"
            Case 224
                If Val(KIField) = 5 Then
                    ' Mode 224 uses the previous lock list of mode 223 for field 5. Field 6 names
                    ' the requested lock instead of the new one, and field 8 gets the rejection
                    ' label.
                    If Val(KIValue) = 1 Then KIField = "Bisheriger Verbuchungslock - Lock für lokale Berichte"
                    If Val(KIValue) = 2 Then KIField = "Bisheriger Verbuchungslock - Lock für Berichte im Netz "
                    If Val(KIValue) = 3 Then KIField = "Bisheriger Verbuchungslock - Lock per LANRABEX"
                    If Val(KIValue) = 4 Then KIField = "Bisheriger Verbuchungslock - Lock durch Umsätze löschen"
                End If
                If Val(KIField) = 6 Then
                    If Val(KIValue) = 1 Then KIField = "Sollte geändert werden auf - Lock für lokale Berichte"
                    If Val(KIValue) = 2 Then KIField = "Sollte geändert werden auf - Lock für Berichte im Netz "
                    If Val(KIValue) = 3 Then KIField = "Sollte geändert werden auf - Lock per LANRABEX"
                    If Val(KIValue) = 4 Then KIField = "Sollte geändert werden auf - Lock durch Umsätze löschen"
                End If
                If Val(KIField) = 7 Then KIField = "Lock für die Fiskalberichte:"
                If Val(KIField) = 8 Then KIField = "abgelehnt wegen aktiver Beleg-Verbuchung:"
                If Val(KIField) = 9 Then KIField = "Es handelt sich um eine Lock-Freigabe:"
            Case 225
                If Val(KIField) = 5 Then
                    ' Values 1 to 11 name the source of the time change. Fields 6 and 8 hold the
                    ' old and new time, and field 7 has no check.
                    If Val(KIValue) = 1 Then KIField = "Set by NetProg"
                    If Val(KIValue) = 2 Then KIField = "Set by NetServer"
                    If Val(KIValue) = 3 Then KIField = "Set by LanraBex"
                    If Val(KIValue) = 4 Then KIField = "Set by Prog"
                    If Val(KIValue) = 5 Then KIField = "Set by Reg"
                    If Val(KIValue) = 6 Then KIField = "Set by Script"
                    If Val(KIValue) = 7 Then KIField = "Set by System"
                    If Val(KIValue) = 8 Then KIField = "Set by UserScript"
                    If Val(KIValue) = 9 Then KIField = "Set by BonVito"
                    If Val(KIValue) = 10 Then KIField = "Set by MyVectron"
                    If Val(KIValue) = 11 Then KIField = "Set by DaylightSaving"
                End If
                If Val(KIField) = 6 Then KIField = "Old time:"
                If Val(KIField) = 8 Then KIField = "New time:"
            Case 226
                ' Mode 226 labels fields 5 to 10 as plain fields. The task result and error
                ' numbers stay in KIValue.
                If Val(KIField) = 5 Then KIField = "Task-Nummer:"
                If Val(KIField) = 6 Then KIField = "Ergebnis des letzten Ausführungsversuchs:"
                If Val(KIField) = 7 Then KIField = "Kassenfehler (Registrierfehler):"
                If Val(KIField) = 8 Then KIField = "Systemfehler (Standard-Fehler):"
                If Val(KIField) = 9 Then KIField = "Netzwerkfehler:"
                If Val(KIField) = 10 Then KIField = "Ergebnis der letzten Prüfung:"
        End Select
    End Sub

End Class
