''' <summary>
''' Holds every on-screen text of the updater in nine languages, looked up by language and message
''' number, plus the mapping from the stored language setting to a language choice.
''' </summary>
Module Language

    ''' <summary>
    ''' The language in use for the whole program. It starts as EN, and setLingua does not change
    ''' it: its result has to be assigned here.
    ''' </summary>
    Public Lingua As Language_t = Language_t.EN

    ''' <summary>
    ''' The values 0 to 8 are the same numbers setLingua reads from the stored setting. Renumber an
    ''' entry only together with the matching Case in setLingua.
    ''' </summary>
    Public Enum Language_t
        ''' <summary>
        ''' Zero is the value any Language_t variable holds before it is assigned. It is also the
        ''' initial value of Lingua and the Case Else result of setLingua, so keeping English at 0
        ''' makes all three defaults agree. If EN were given another number, an unassigned
        ''' Language_t would select whichever member then holds 0. If no member held 0, getLangStr
        ''' would return an empty string for every message.
        ''' </summary>
        EN = 0            'english
        ''' <summary>
        ''' For a stored 1, setLingua returns IT = 1. The IT block comes second in getLangStr, but
        ''' its position plays no part. Select Case compares the value of Lang with each Case label
        ''' in turn and runs the first one that is equal.
        ''' </summary>
        IT = 1            'italian
        DE = 2            'deutsch
        ''' <summary>
        ''' setLingua matches these numbers: Case 3 returns SP and Case 4 returns FR. If the two
        ''' values were swapped here but not there, a user whose stored setting names French would
        ''' see the Spanish texts, and the other way round.
        ''' </summary>
        SP = 3            'spanish
        FR = 4            'francais
        ''' <summary>
        ''' PT, RU, RO and TR take the numbers 5 to 8 in the same way. setLingua turns the stored
        ''' number into the member, and the caller passes that member to getLangStr, which has
        ''' exactly one block per member.
        ''' </summary>
        PT = 5 'portuguese
        RU = 6 'russian
        RO = 7 'romanian
        ''' <summary>
        ''' TR = 8 is the highest language number. A tenth language needs three matching edits: a
        ''' member here with the number 9, a block for it in getLangStr, and a Case 9 in setLingua.
        ''' With only the member added, getLangStr returns an empty string for every message in that
        ''' language. Without the setLingua Case, a stored 9 comes back as EN.
        ''' </summary>
        TR = 8 'turkish
    End Enum

    ''' <summary>
    ''' Names only some message numbers. The others (2, 4, 5, 9, 10, 13 and 27 to 57) are matched as
    ''' bare integers in getLangStr. A value here must never equal one of those integers for a
    ''' different text: Select Case runs only the first Case that matches, so the later text could
    ''' never be reached.
    ''' </summary>
    Public Enum LanguageString_t
        ''' <summary>
        ''' An Integer that was never assigned holds 0, so a caller passing such a value gets the
        ''' waiting text rather than an empty string. This text ends with a blank in every block
        ''' except RU, and FR has two blanks. getLangStr does not trim, so the blank reaches the
        ''' caller as part of the text.
        ''' </summary>
        WaitForDevice = 0
        ''' <summary>
        ''' Numbers 0 and 1 have names, but 2 does not. That is why each block writes the Case for 2
        ''' as a bare literal while the Cases around it use enum names. Both forms compare as plain
        ''' integers.
        ''' </summary>
        DeviceNotFound = 1
        ''' <summary>
        ''' The numbers have gaps. Each missing value is still a valid message, written as a literal
        ''' Case in every language block.
        ''' </summary>
        Aborted = 3
        ''' <summary>
        ''' 6 comes right after the unnamed 4 and 5. Passing the bare integer 6 and passing
        ''' PrepareDownload select the same Case, because the member widens to the Integer 6 before
        ''' the comparison.
        ''' </summary>
        PrepareDownload = 6
        ''' <summary>
        ''' StartDownload = 7 and PrepareDownload = 6 are adjacent numbers with separate texts in
        ''' every block. Rewording one of them leaves the other unchanged.
        ''' </summary>
        StartDownload = 7
        ''' <summary>
        ''' Every block uses this member name as it stands. Renaming it means editing all nine Case
        ''' labels that refer to it, as well as any caller that passes it.
        ''' </summary>
        TrasnferError = 8
        ''' <summary>
        ''' The FwEqual texts in EN, IT, SP and RO carry a break marker, so they come back as two
        ''' lines. The texts in DE, FR, PT, RU and TR carry none, so they come back as one line
        ''' ending in the question.
        ''' </summary>
        FwEqual = 11
        ''' <summary>
        ''' DownloadActive = 12 sits between FwEqual (11) and the unnamed 13. Every block answers
        ''' both 12 and 13, each with its own request not to disconnect.
        ''' </summary>
        DownloadActive = 12
        ''' <summary>
        ''' Rebooting = 14 is the last value before Sec. The numbers from 11 to 15 have no gap, so
        ''' each one has a named Case except 13.
        ''' </summary>
        Rebooting = 14
        ''' <summary>
        ''' Sec selects a short unit text that differs by block. It is "sec" in EN, IT, FR, RO and
        ''' TR, "sek" in DE, "s" in SP, "seg" in PT, and a Cyrillic abbreviation in RU. A caller
        ''' cannot rely on it having a fixed length.
        ''' </summary>
        Sec = 15
        ''' <summary>
        ''' Each ERROR_ member is named after its own value, and the code written inside its texts
        ''' is the same number. If a member were renumbered, the lookup would still find its text,
        ''' but that text would show the old code until all nine blocks were edited.
        ''' </summary>
        ERROR_16 = 16
        ERROR_17 = 17
        ERROR_18 = 18
        ''' <summary>
        ''' In the EN and IT blocks, the texts for 5, 16, 17 and 18 are identical except for the
        ''' code number. The 19 text in every block has its own wording and ends with code 19.
        ''' </summary>
        ERROR_19 = 19
        ''' <summary>
        ''' FwOldQuestion (20) and FwOld (23) go together. In EN and IT, text 20 is text 23 followed
        ''' by a break marker and a question. getLangStr(EN, 20) gives "Firmware older than that in
        ''' the device!", then CRLF, then "Continue anyway?". getLangStr(EN, 23) gives only the
        ''' first line.
        ''' </summary>
        FwOldQuestion = 20
        ''' <summary>
        ''' This member is listed out of numeric order, between 20 and 21. Only the assigned number
        ''' matters, not the position in the list.
        ''' </summary>
        FwOld = 23
        ''' <summary>
        ''' WriteKeys and WriteRom take 21 and 22, right after FwOldQuestion. FwOld, listed above
        ''' them, holds 23, so the listed order and the numeric order differ at this point.
        ''' </summary>
        WriteKeys = 21
        WriteRom = 22
        ''' <summary>
        ''' TempFileMissing = 24. Each block's text for it contains the literal code 24, which
        ''' matches this value.
        ''' </summary>
        TempFileMissing = 24
        ''' <summary>
        ''' Value 25 selects a short text about checking the update in every block. The lookup uses
        ''' only the number, so renaming this member would not change any result.
        ''' </summary>
        _98PERCENTO = 25
        ''' <summary>
        ''' Reconnect = 26 is the last named value before the run 27 to 57, none of which has a
        ''' name. MsgDownload = 58 comes after that run.
        ''' </summary>
        Reconnect = 26
        ''' <summary>
        ''' The highest message number that any block answers.
        ''' </summary>
        MsgDownload = 58
        ''' <summary>
        ''' The "Version" text that frmInfo shows.
        ''' </summary>
        versione = 42

    End Enum

    ''' <summary>
    ''' Returns the text of message x in language Lang. x is an Integer, so callers can pass either
    ''' a LanguageString_t member or a bare number. An unknown x, or a Lang outside 0 to 8, returns
    ''' an empty string. That is the same result as the languages whose text for 37 is empty, so a
    ''' caller cannot tell the two apart.
    ''' </summary>
    Public Function getLangStr(Lang As Language_t, x As Integer) As String

        ' This stays the result when no Case matches, so every path of the function returns a
        ' non-null string.
        Dim stringa As String = ""

        ' The language blocks are not in enum order (FR comes before SP, RO before RU). That is
        ' harmless because each value matches exactly one Case. There is no Case Else, so an
        ' out-of-range Lang falls through with the empty default.
        Select Case Lang
            ' getLangStr takes the language only from its Lang parameter and never reads Lingua. A
            ' caller that wants the current language must pass Lingua itself. For example,
            ' getLangStr(Language_t.EN, LanguageString_t.Sec) returns "sec" whatever Lingua holds.
            Case Language_t.EN
                ' The enum members used as Case labels widen to Integer for the comparison with x.
                ' The named and the literal Cases therefore share one number space.
                Select Case x

                    ' Each of the nine blocks answers every number from 0 to 58 exactly once. For
                    ' a language in range, the empty default is therefore reached only by an x
                    ' outside 0 to 58, apart from the empty 37 texts in DE and RU.
                    Case LanguageString_t.WaitForDevice
                        stringa = "Waiting for device... "
                    ' DeviceNotFound ends in an exclamation mark and contains no break marker.
                    ' None of the three Replace calls at the end finds a backslash in it, so it is
                    ' returned exactly as written.
                    Case LanguageString_t.DeviceNotFound
                        stringa = "No device found on your system!"
                    ' A bare number with no enum name. The same number must carry the same meaning
                    ' in every language block below.
                    Case 2
                        ' The three dots at the end of this text are ordinary characters. Apart
                        ' from the break markers, getLangStr returns every text unchanged, dots
                        ' and spacing included.
                        stringa = "Please choose a firmware for upload..."
                    Case LanguageString_t.Aborted
                        stringa = "Upgrade canceled."
                    ' No enum member has the value 4, so this Case is a bare literal and a caller
                    ' must pass the integer itself.
                    Case 4
                        stringa = "Error, reading from device. Please retry."
                    ' 5 is the first of the messages that carry an error code. In this block its
                    ' wording is shared word for word with 16, 17 and 18, which differ only in the
                    ' final number.
                    Case 5
                        ' The error code in this text is a literal. It matches the message number
                        ' (5 here, 16 to 18 below) only because both were written by hand, so a
                        ' renumbered message must have its text edited in every language.
                        stringa = "Attention: The current firmware version can not be uploaded on your unit. Please ask the customer support about error code number 5."
                    ' In the EN block, ERROR_16 to ERROR_19 come before PrepareDownload, while the
                    ' other blocks list them after Sec. Each number has one Case per block, so the
                    ' order of Cases inside a block does not change any result.
                    Case LanguageString_t.ERROR_16
                        stringa = "Attention: The current firmware version can not be uploaded on your unit. Please ask the customer support about error code number 16."
                    Case LanguageString_t.ERROR_17
                        stringa = "Attention: The current firmware version can not be uploaded on your unit. Please ask the customer support about error code number 17."
                    ' getLangStr(EN, 18) gives the same sentence as 16 and 17 but ends with code
                    ' 18. The three Cases stay separate, so any one of them can be reworded alone.
                    Case LanguageString_t.ERROR_18
                        stringa = "Attention: The current firmware version can not be uploaded on your unit. Please ask the customer support about error code number 18."
                    Case LanguageString_t.ERROR_19
                        ' The code 19 in the text equals the value of ERROR_19. Keep the two the
                        ' same.
                        stringa = "Error during the updating process. Please make sure you choose the correct firmware corresponding to your Intercom model (Error code 19)."
                    ' Like WaitForDevice, this EN text ends with a blank after the dots. The blank
                    ' is kept in the returned string.
                    Case LanguageString_t.PrepareDownload
                        stringa = "Preparing for downloading the new firmware... "
                    Case LanguageString_t.StartDownload
                        stringa = "Starting download process..."
                    ' This Case uses the member name as spelled in the enum. Because the label
                    ' compares by value, it matches x = 8 whichever way the caller writes the 8.
                    Case LanguageString_t.TrasnferError
                        stringa = "Transfer error!"
                    ' 9 and 10 have no enum names. The named Cases on either side, 8 and 11, show
                    ' where they fall in the number sequence.
                    Case 9
                        stringa = "Can not initialize the device!"
                    ' The text for 10 is a statement with no question and no marker, so it comes
                    ' back as one line. The related FwOldQuestion text in this block comes back as
                    ' two.
                    Case 10
                        stringa = "It is not possible to upload a firmware version that is older than the version already on your device"
                    Case LanguageString_t.FwEqual
                        ' In VB "\n" is a backslash followed by the letter n, not a line break.
                        ' The Replace calls at the end turn it into a break. The result here is
                        ' "The Firmware is the same than that in the device!" followed by CRLF and
                        ' "Continue anyway?".
                        stringa = "The Firmware is the same than that in the device!\n" &
                                  "Continue anyway?"
                    ' DownloadActive (12) and the unnamed 13 both end by asking the user not to
                    ' disconnect. They are separate numbers, so each activity keeps its own text.
                    Case LanguageString_t.DownloadActive
                        stringa = "Firmware upgrade in progress, do not disconnect."
                    Case 13
                        stringa = "Reading device information in progress, do not disconnect."
                    ' The Rebooting text ends in two dots. Like every other text, it passes
                    ' through the Replace calls untouched because it contains no backslash.
                    Case LanguageString_t.Rebooting
                        stringa = "Rebooting device, please wait.."

                    Case LanguageString_t.Sec
                        stringa = "sec"
                    ' In this block FwOldQuestion is placed after Sec and before WriteKeys, which
                    ' matches the numbers 15, 20 and 21. The missing 16 to 19 appear earlier in
                    ' the block.
                    Case LanguageString_t.FwOldQuestion
                        ' The same marker as FwEqual. It ends as two lines once the Replace calls
                        ' at the end have run.
                        stringa = "Firmware older than that in the device!\n" &
                                  "Continue anyway?"
                    ' WriteKeys (21) comes right after FwOldQuestion (20). Their texts are
                    ' unrelated, and neither depends on the other.
                    Case LanguageString_t.WriteKeys

                        stringa = "Update keys in progress, do not disconnect."
                    Case LanguageString_t.WriteRom
                        stringa = "Programming ROM."
                    ' In every block the FwOld Case comes after WriteRom, in numeric order, not in
                    ' the order the enum lists its members. Either order would give the same
                    ' result.
                    Case LanguageString_t.FwOld
                        stringa = "Firmware older than that in the device!"
                    ' The code 24 is part of the literal text. If TempFileMissing were renumbered,
                    ' the lookup would follow the new value but the text would still say 24.
                    Case LanguageString_t.TempFileMissing
                        ' The 24 in the text equals the value of TempFileMissing.
                        stringa = "Temp file is missing (Error code 24)."
                    ' _98PERCENTO selects 25. In this block that is a short heading-like text with
                    ' no code and no marker.
                    Case LanguageString_t._98PERCENTO
                        stringa = "Firmware update check"
                    ' Reconnect is the last named Case in each block before the literal run begins
                    ' at 27.
                    Case LanguageString_t.Reconnect
                        stringa = "Please disconnect and reconnect the device"

                    ' Every Case from 27 to 57 is a bare literal with no enum member. A caller
                    ' must pass the integer, and each number's meaning is fixed only by its texts,
                    ' which have to agree across the nine blocks.
                    Case 27
                        stringa = "DEVICE"
                    Case 28
                        stringa = "SETTINGS"
                    Case 29
                        stringa = "LANGUAGE"
                    Case 30
                        stringa = "INFO"
                    ' In EN, 27 to 35 are one-word upper-case labels. The capitals are written
                    ' into the text itself, since getLangStr never changes case.
                    Case 31
                        stringa = "EXIT"
                    Case 32
                        stringa = "FIRMWARE"
                    Case 33
                        stringa = "HARDWARE"
                    Case 34
                        stringa = "MODEL"
                    ' 35 and 30 both return "INFO" here and in several other blocks. They are
                    ' separate Cases, so editing one does not change the other.
                    Case 35
                        stringa = "INFO"
                    ' Text 36 ends with a blank and 37 starts without one. If a caller joins 36
                    ' and 37 in that order, the result is "It is available a new update for your
                    ' device", with exactly one space between the parts.
                    Case 36
                        stringa = "It is available a new update "
                    Case 37
                        stringa = "for your device"
                    ' 38 to 40 are further upper-case labels. For example, 39 and 40 return
                    ' "WIRELESS" and "CABLE" here, and both are plain literals with no enum name.
                    Case 38
                        stringa = "DOWNLOAD"
                    Case 39
                        stringa = "WIRELESS"
                    Case 40
                        stringa = "CABLE"
                    Case 41
                        stringa = "Releasing notes"
                    ' 42 is the value of LanguageString_t.versione, but this Case is written as
                    ' the literal 42. Passing versione or passing 42 reaches this Case either way,
                    ' because the member widens to the same Integer.
                    Case 42
                        stringa = "Version"
                    Case 43
                        stringa = "ISTRUCTIONS"
                    Case 44
                        stringa = "Update failed"
                    Case 45
                        stringa = "Contact Zaldetia"
                    Case 46
                        stringa = "Connect the Zaldetia device"
                    Case 47
                        stringa = "through the USB port"
                    Case 48
                        stringa = "Are you sure you want to proceed with the firmware update?"
                    ' 49, 50 and 51 are the one-word answers "YES", "NO" and "OK". Each block has
                    ' its own three texts for them, and the case of the letters varies by block.
                    Case 49
                        stringa = "YES"
                    Case 50
                        stringa = "NO"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Problems with the internet connection"
                    ' 52 and 53 are short status texts with no marker, so they come back as single
                    ' lines.
                    Case 53
                        stringa = "Your device is updated"
                    Case 54
                        stringa = "A new Software update is available proceed with the update"

                    Case 55
                        ' The message 55 text is identical in every language block.
                        stringa = "Software aggiornato."
                    Case 56
                         stringa = "Warning! At the End Of the update you will have To repeat Bluetooth pairing With the Smartphone."
                    Case 57
                        stringa = "It will no longer be possible to restore the DualMike to the previous version."
                    ' MsgDownload (58) closes the block. Any x above 58 matches nothing here and
                    ' leaves stringa empty, which is the value the Replace calls then receive.
                    Case LanguageString_t.MsgDownload
                        stringa = "Attention! Do not disconnect till the procedure is finished"

                End Select
            ' The IT block answers the same 59 numbers as EN, but lists ERROR_16 to ERROR_19 after
            ' Sec. The results are the same as they would be in EN order.
            Case Language_t.IT
                Select Case x

                    Case LanguageString_t.WaitForDevice
                        stringa = "In attesa del dispositivo... "
                    Case LanguageString_t.DeviceNotFound
                        stringa = "Nessun dispositivo trovato!"
                    Case 2
                        stringa = "Per favore scegli un firmware per il trasferimento..."
                    Case LanguageString_t.Aborted
                        stringa = "Upgrade annullato."
                    Case 4
                        stringa = "Errore durante la lettura dal dispositivo. Per favore ritentare."
                    Case 5
                        stringa = "Attenzione! Questo firmware non può essere trasferito sul vostro device. Per informazioni contattare l'assistenza e comunicare il codice errore 5."
                    Case LanguageString_t.PrepareDownload
                        stringa = "Preparativi per il trasferimento... "
                    Case LanguageString_t.StartDownload
                        stringa = "Avvio trasferimento..."
                    Case LanguageString_t.TrasnferError
                        stringa = "Problema durante il trasferimento!"
                    Case 9
                        stringa = "Non riesco a far partire il device!"
                    Case 10
                        stringa = "E' possibile utilizzare solo versioni di firmware uguali o sucessive a quella già installata sul tuo dispositivo"
                    Case LanguageString_t.FwEqual
                        ' This first literal ends in the compact "\n" marker, and the two literals
                        ' join with no blank between them. The third Replace turns "...nel
                        ' device.\nContinuare?" into "...nel device.", then CRLF, then
                        ' "Continuare?".
                        stringa = "Il firmware selezionato è lo stesso presente nel device.\n" &
                                  "Continuare?"
                    Case LanguageString_t.DownloadActive
                        stringa = "Trasferimento in corso. Non disconnettere il dispositivo."
                    Case 13
                        stringa = "Sto leggendo le informazioni del device. Non disconnettere il dispositivo."
                    Case LanguageString_t.Rebooting
                        stringa = "Riavvio del dispositivo in corso, per favore attendere.."
                    Case LanguageString_t.Sec
                        stringa = "sec"
                    Case LanguageString_t.ERROR_16
                        stringa = "Attenzione! Questo firmware non può essere trasferito sul vostro device. Per informazioni contattare l'assistenza e comunicare il codice errore 16."
                    Case LanguageString_t.ERROR_17
                        stringa = "Attenzione! Questo firmware non può essere trasferito sul vostro device. Per informazioni contattare l'assistenza e comunicare il codice errore 17."
                    Case LanguageString_t.ERROR_18
                        stringa = "Attenzione! Questo firmware non può essere trasferito sul vostro device. Per informazioni contattare l'assistenza e comunicare il codice errore 18."
                    Case LanguageString_t.ERROR_19
                        stringa = "Errore nella procedura di aggiornamento. Controlla di aver scelto il firmware corretto per il tuo modello di interfono (codice errore 19)."
                    ' As in EN, text 20 here is text 23 followed by the marker and a question. The
                    ' IT result of getLangStr(IT, 20) is therefore two lines, the first identical
                    ' to getLangStr(IT, 23).
                    Case LanguageString_t.FwOldQuestion
                        stringa = "Il firmware selezionato è più vecchio di quello presente nel device.\n" &
                                  "Continuare?"

                    Case LanguageString_t.WriteKeys
                        stringa = "Aggiornamento chiavi in corso. Non disconnettere il dispositivo."
                    Case LanguageString_t.WriteRom
                        stringa = "Programmazione ROM."
                    Case LanguageString_t.FwOld
                        stringa = "Il firmware selezionato è più vecchio di quello presente nel device."
                    Case LanguageString_t.TempFileMissing
                        stringa = "File temporaneo mancante (Error code 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Verifica dell'aggiornamento"
                    Case LanguageString_t.Reconnect
                        stringa = "Scollegare e ricollegare il dispositivo"

                    Case 27
                        stringa = "DISPOSITIVO"
                    Case 28
                        stringa = "IMPOSTAZIONI"
                    Case 29
                        stringa = "LINGUA"
                    Case 30
                        stringa = "INFO"
                    Case 31
                        stringa = "EXIT"
                    Case 32
                        stringa = "FIRMWARE"
                    Case 33
                        stringa = "HARDWARE"
                    Case 34
                        stringa = "MODELLO"
                    Case 35
                        stringa = "INFO"
                    Case 36
                        ' Text 36 ends with a blank and 37 follows below without one. Joining 36
                        ' and 37 in that order gives one space between them, as in EN.
                        stringa = "E' disponibile un nuovo aggiornamento "
                    Case 37
                        stringa = "per il tuo dispositivo"
                    Case 38
                        stringa = "DOWNLOAD"
                    Case 39
                        stringa = "WIRELESS"
                    Case 40
                        stringa = "CABLE"
                    Case 41
                        stringa = "Note di rilascio"
                    Case 42
                        stringa = "Versione"
                    Case 43
                        stringa = "ISTRUZIONI"
                    Case 44
                        stringa = "Aggiornamento fallito"
                    Case 45
                        stringa = "Contattare Zaldetia"
                    Case 46
                        stringa = "Collega il dispositivo Zaldetia"
                    Case 47
                        stringa = "attraverso la porta USB"
                    Case 48
                        stringa = "Sei sicuro di voler procedere con l'aggiornamento del FW?"

                    Case 49
                        stringa = "SI"
                    Case 50
                        stringa = "NO"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Problemi di connessione a internet"
                    Case 53
                        stringa = "Il tuo dispositivo è aggiornato"
                    Case 54
                        stringa = "E' disponibile un nuovo aggiornamento del software. Procedere con l'aggiornamento"
                    Case 55
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "Attenzione! Al termine dell'aggiornamento si dovrà ripetere l'abbinamento Bluetooth allo Smartphone."
                    Case 57
                        stringa = "Non sarà più possibile riportare il DualMike alla versione precedente."
                    ' The last Case of the IT block. Like every IT text except FwEqual and
                    ' FwOldQuestion, it contains no marker and is returned unchanged.
                    Case LanguageString_t.MsgDownload
                        stringa = "Attenzione! Non disconettere fino al termine della procedura"

                End Select

            ' The DE block lists its Cases in the same order as IT. Its FwEqual and FwOldQuestion
            ' texts carry no marker, so both come back as single lines.
            Case Language_t.DE
                Select Case x

                    Case LanguageString_t.WaitForDevice
                        stringa = "Warten auf das Gerät... "
                    Case LanguageString_t.DeviceNotFound
                        stringa = "Kein Gerät gefunden!"
                    Case 2
                        stringa = "Bitte wählen Sie eine Firmware für die Übertragung aus..."
                    Case LanguageString_t.Aborted
                        stringa = "Upgrade abgebrochen."
                    Case 4
                        stringa = "Fehler beim Lesen vom Gerät. Bitte versuchen Sie es erneut."
                    Case 5
                        stringa = "Warnung! Diese Firmware kann nicht auf Ihr Gerät übertragen werden. Bitte wenden Sie sich an den Support und melden Sie den Fehlercode 5."
                    Case LanguageString_t.PrepareDownload
                        stringa = "Vorbereiten der Übertragung… "
                    Case LanguageString_t.StartDownload
                        stringa = "Start der Übertragung..."
                    Case LanguageString_t.TrasnferError
                        stringa = "Problem bei der Übertragung!"
                    Case 9
                        stringa = "Ich kann das Gerät nicht starten!"
                    Case 10
                        stringa = "Sie können nur die gleiche oder eine neuere Firmware-Version verwenden, als die bereits auf Ihrem Gerät installierte."
                    Case LanguageString_t.FwEqual
                        ' This block carries no break marker, so the question stays on the same
                        ' line as the statement.
                        stringa = "Die gewählte Firmware ist die gleiche wie diejenige im Gerät. Weiter?"
                    Case LanguageString_t.DownloadActive
                        stringa = "Übertragung im Gange. Trennen Sie das Gerät nicht vom Netz."
                    Case 13
                        stringa = "Ich lese die Geräteinformationen aus. Trennen Sie das Gerät nicht vom Netz."
                    Case LanguageString_t.Rebooting
                        stringa = "Neustart des Geräts, bitte warten..."
                    Case LanguageString_t.Sec
                        stringa = "sek"
                    Case LanguageString_t.ERROR_16
                        stringa = "Warnung! Diese Firmware kann nicht auf Ihr Gerät übertragen werden. Bitte kontaktieren Sie den Support für Informationen und melden Sie den Fehlercode 16."
                    Case LanguageString_t.ERROR_17
                        stringa = "Warnung! Diese Firmware kann nicht auf Ihr Gerät übertragen werden. Für Informationen wenden Sie sich bitte an den Support und melden Sie den Fehlercode 17."
                    Case LanguageString_t.ERROR_18
                        stringa = "Warnung! Diese Firmware kann nicht auf Ihr Gerät übertragen werden. Für Informationen wenden Sie sich bitte an den Support und melden Sie den Fehlercode 18."
                    Case LanguageString_t.ERROR_19
                        stringa = "Fehler beim Update-Vorgang. Überprüfen Sie, ob Sie die richtige Firmware für Ihr Sprechanlagenmodell ausgewählt haben (Fehlercode 19)."
                    Case LanguageString_t.FwOldQuestion
                        ' With no marker present, getLangStr(DE, 20) returns one line ending in
                        ' "Weiter?". The three Replace calls leave it unchanged.
                        stringa = "Die gewählte Firmware ist älter als die im Gerät vorhandene. Weiter?"
                    Case LanguageString_t.WriteKeys
                        stringa = "Tasten-Update in Arbeit. Trennen Sie das Gerät nicht vom Netz."
                    Case LanguageString_t.WriteRom
                        stringa = "ROM-Programmierung."
                    Case LanguageString_t.FwOld
                        stringa = "Die gewählte Firmware ist älter als die im Gerät vorhandene."
                    Case LanguageString_t.TempFileMissing
                        stringa = "Temporäre Datei fehlt (Fehlercode 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Überprüfen des Updates"
                    Case LanguageString_t.Reconnect
                        stringa = "Trennen Sie das Gerät und schließen Sie es erneut an."

                    Case 27
                        stringa = "GERÄT"
                    Case 28
                        stringa = "EINSTELLUNGEN"
                    Case 29
                        stringa = "SPRACHE"
                    Case 30
                        stringa = "INFO"
                    Case 31
                        stringa = "EXIT"
                    Case 32
                        stringa = "FIRMWARE"
                    Case 33
                        stringa = "HARDWARE"
                    Case 34
                        stringa = "MODELL"
                    Case 35
                        stringa = "INFO"
                    Case 36
                        ' In DE, 36 ends with a blank and 37 is empty. Joined in that order, they
                        ' give text 36 with its trailing blank.
                        stringa = "Ein neues Update ist für Ihr Gerät "
                    Case 37
                        ' An empty text, which callers get back exactly as they would for an
                        ' unknown message number.
                        stringa = ""
                    Case 38
                        stringa = "DOWNLOAD"
                    Case 39
                        stringa = "WIRELESS"
                    Case 40
                        stringa = "KABLE"
                    Case 41
                        stringa = "Freigabemitteilungen"
                    Case 42
                        stringa = "Version"
                    Case 43
                        stringa = "ANLEITUNGEN"
                    Case 44
                        stringa = "Update fehlgeschlagen"
                    Case 45
                        stringa = "Kontakt Zaldetia"
                    Case 46
                        stringa = "Schließen Sie das Zaldetia-Gerät an"
                    Case 47
                        stringa = "über den USB-Anschluss"
                    Case 48
                        stringa = "Sind Sie sicher, dass Sie mit dem FW-Update fortfahren wollen?"

                    Case 49
                        stringa = "JA"
                    Case 50
                        stringa = "NEIN"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Probleme mit der Internetverbindung"
                    Case 53
                        stringa = "Ihr Gerät ist aktualisiert"
                    Case 54
                        stringa = "Ein neues Software-Update ist verfügbar Fahren Sie mit dem Update fort"
                    Case 55
                        ' The message 55 text is identical in every language block.
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "Warnung! Am Ende des Updates müssen Sie die Bluetooth-Kopplung mit dem Smartphone wiederholen."
                    Case 57
                        stringa = "Es wird nicht mehr möglich sein, den DualMike auf die vorherige Version zurückzusetzen."
                    Case LanguageString_t.MsgDownload
                        stringa = "Achtung! Trennen Sie die Verbindung nicht, bis der Vorgang abgeschlossen ist."

                End Select

            ' In the FR block neither question text carries a marker. Every FR text, including
            ' FwEqual and FwOldQuestion, is returned exactly as written.
            Case Language_t.FR
                Select Case x

                    Case LanguageString_t.WaitForDevice
                        ' This FR text ends with two blanks after the dots, one more than the
                        ' other blocks. Both blanks reach the caller.
                        stringa = "En attendant l'appareil...  "
                    Case LanguageString_t.DeviceNotFound
                        stringa = "Aucun appareil trouvé!"
                    Case 2
                        stringa = "Veuillez choisir un firmware pour le transfert..."
                    Case LanguageString_t.Aborted
                        stringa = "Mise à niveau annulée."
                    Case 4
                        stringa = "Erreur lors de la lecture du dispositif. Veuillez réessayer."
                    Case 5
                        stringa = "Attention! Ce micrologiciel ne peut pas être transféré sur votre appareil. Veuillez contacter le support pour obtenir des informations et signaler le code d'erreur 5."
                    Case LanguageString_t.PrepareDownload
                        stringa = "Préparer le transfert... "
                    Case LanguageString_t.StartDownload
                        stringa = "Début du transfert..."
                    Case LanguageString_t.TrasnferError
                        stringa = "Problème lors du transfert!"
                    Case 9
                        stringa = "Je ne peux pas démarrer l'appareil!"
                    Case 10
                        stringa = "Vous ne pouvez utiliser que des versions de micrologiciels identiques ou plus récentes que celles déjà installées sur votre appareil."
                    Case LanguageString_t.FwEqual
                        ' The FR FwEqual text puts its question on the same line, so
                        ' getLangStr(FR, 11) returns one line ending in "Continuer?".
                        stringa = "Le micrologiciel sélectionné est le même que celui de l'appareil. Continuer?"
                    Case LanguageString_t.DownloadActive
                        stringa = "Transfert en cours. Ne débranchez pas l'appareil."
                    Case 13
                        stringa = "Je lis les informations sur l'appareil. Ne débranchez pas l'appareil."
                    Case LanguageString_t.Rebooting
                        stringa = "Redémarrage de l'appareil, veuillez patienter..."
                    Case LanguageString_t.Sec
                        stringa = "sec"
                    Case LanguageString_t.ERROR_16
                        stringa = "Attention ! Ce micrologiciel ne peut pas être transféré sur votre appareil. Veuillez contacter le service d'assistance pour obtenir des informations et signaler le code d'erreur 16."
                    Case LanguageString_t.ERROR_17
                        stringa = "Attention ! Ce micrologiciel ne peut pas être transféré sur votre appareil. Pour toute information, veuillez contacter le service d'assistance et signaler le code d'erreur 17."
                    Case LanguageString_t.ERROR_18
                        stringa = "Attention ! Ce micrologiciel ne peut pas être transféré sur votre appareil. Pour toute information, veuillez contacter le service d'assistance et signaler le code d'erreur 18."
                    Case LanguageString_t.ERROR_19
                        stringa = "Erreur pendant la procédure de mise à jour. Vérifiez que vous avez choisi le firmware correct pour votre modèle d'interphone (code d'erreur 19)."
                    Case LanguageString_t.FwOldQuestion
                        stringa = "Le micrologiciel sélectionné est plus ancien que celui présent dans l'appareil. Continuer?"
                    Case LanguageString_t.WriteKeys
                        stringa = "Mise à jour des clés en cours. Ne débranchez pas l'appareil."
                    Case LanguageString_t.WriteRom
                        stringa = "Programmation de la ROM."
                    Case LanguageString_t.FwOld
                        stringa = "Le micrologiciel sélectionné est plus ancien que celui présent dans l'appareil."
                    Case LanguageString_t.TempFileMissing
                        stringa = "Fichier temporaire manquant (code d'erreur 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Vérification de la mise à jour"
                    Case LanguageString_t.Reconnect
                        stringa = "Déconnectez et reconnectez l'appareil."

                    Case 27
                        stringa = "DEVICE"
                    Case 28
                        stringa = "PARAMÈTRES"
                    Case 29
                        stringa = "LANGUE"
                    Case 30
                        stringa = "INFO"
                    Case 31
                        stringa = "SORTIE"
                    Case 32
                        stringa = "FIRMWARE"
                    Case 33
                        stringa = "HARDWARE"
                    Case 34
                        stringa = "MODÈLE"
                    Case 35
                        stringa = "INFO"
                    Case 36
                        ' In FR, 36 has no trailing blank, and the blank sits at the start of 37
                        ' instead. Joining 36 and 37 still gives one space between them.
                        stringa = "Une nouvelle mise à jour est disponible"
                    Case 37
                        stringa = " pour votre appareil"
                    Case 38
                        stringa = "TELECHARGER"
                    Case 39
                        stringa = "WIRELESS"
                    Case 40
                        stringa = "CABLE"
                    Case 41
                        stringa = "Notes de mise à jour"
                    Case 42
                        stringa = "Version"
                    Case 43
                        stringa = "INSTRUCTIONS"
                    Case 44
                        stringa = "Update a échoué"
                    Case 45
                        stringa = "Contacter Zaldetia"
                    Case 46
                        stringa = "Connecter le dispositif Zaldetia"
                    Case 47
                        stringa = "via le port USB"
                    Case 48
                        stringa = "Êtes-vous sûr de vouloir procéder à la mise à jour du FW?"

                    Case 49
                        stringa = "OUI"
                    Case 50
                        stringa = "NON"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Problèmes de connexion à l'Internet"
                    Case 53
                        stringa = "Votre appareil est mis à jour"
                    Case 54
                        stringa = "Une nouvelle mise à jour du logiciel est disponible, procédez à la mise à jour"
                    Case 55
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "Attention! A la fin de la mise à jour vous devrez répéter l'appairage Bluetooth avec le Smartphone."
                    Case 57
                        stringa = "Il ne sera plus possible de restaurer le DualMike à la version précédente."
                    Case LanguageString_t.MsgDownload
                        stringa = "Attention! Ne pas déconnecter tant que la procédure n'est pas terminée"

                End Select
            ' In the SP block, FwEqual and FwOldQuestion are the two texts with a marker, and both
            ' use the spaced upper-case form.
            Case Language_t.SP
                Select Case x

                    Case LanguageString_t.WaitForDevice
                        stringa = "Esperando al dispositivo... "
                    Case LanguageString_t.DeviceNotFound
                        stringa = "No se ha encontrado ningún dispositivo!"
                    Case 2
                        stringa = "Por favor, elija un firmware para cargar..."
                    Case LanguageString_t.Aborted
                        stringa = "Actualización cancelada."
                    Case 4
                        stringa = "Error durante la lectura del dispositivo. Por favor, inténtelo de nuevo."
                    Case 5
                        stringa = "¡Advertencia! Este firmware no se puede transferir a su dispositivo. Para obtener información, contacte con el servicio técnico y comunique el código de error 5."
                    Case LanguageString_t.PrepareDownload
                        ' This text has a blank before the dots and a blank after them. It
                        ' contains no backslash, so none of the Replace calls changes it.
                        stringa = "Preparándose para descargar el nuevo firmware ... "
                    Case LanguageString_t.StartDownload
                        stringa = "Iniciando descarga..."
                    Case LanguageString_t.TrasnferError
                        stringa = "¡Error durante la descarga!"
                    Case 9
                        stringa = "¡No puedo iniciar el dispositivo!"
                    Case 10
                        stringa = "No es posible cargar una versión de firmware anterior a la versión que ya está en su dispositivo"
                    Case LanguageString_t.FwEqual
                        ' The marker here is written " \ N", with a space before it, one inside it
                        ' and an upper-case N. It is matched by the second Replace at the end,
                        ' which also removes the space before the backslash. The first line
                        ' therefore ends at "dispositivo." with no trailing blank.
                        stringa = "El firmware seleccionado es el mismo que el presente en el dispositivo. \ N" &
                                  "¿Continuar de todas formas?"
                    Case LanguageString_t.DownloadActive
                        stringa = "Transferencia en curso. No desconecte el dispositivo."
                    Case 13
                        stringa = "Se está leyendo la información del dispositivo. No desconecte el dispositivo."
                    Case LanguageString_t.Rebooting
                        stringa = "El dispositivo se está reiniciando, por favor, espere ..."
                    Case LanguageString_t.Sec
                        stringa = "s"
                    Case LanguageString_t.ERROR_16
                        stringa = "¡Advertencia! Este firmware no se puede transferir a su dispositivo. Para obtener información, comuníquese con soporte técnico y comunique el código de error 16."
                    Case LanguageString_t.ERROR_17
                        stringa = "¡Advertencia! Este firmware no se puede transferir a su dispositivo. Para obtener información, comuníquese con soporte técnico y comunique el código de error 17."
                    Case LanguageString_t.ERROR_18
                        stringa = "¡Advertencia! Este firmware no se puede transferir a su dispositivo. Para obtener información, comuníquese con soporte técnico y comunique el código de error 18."
                    Case LanguageString_t.ERROR_19
                        stringa = "Error en el proceso de actualización. Compruebe que ha elegido el firmware correcto para su modelo de intercomunicador (código de error 19)."
                    Case LanguageString_t.FwOldQuestion
                        ' The same spaced upper-case marker as FwEqual above, handled the same
                        ' way.
                        stringa = "El firmware seleccionado es más antiguo que el del dispositivo. \ N" &
                                  "¿Desea continuar?"
                    Case LanguageString_t.WriteKeys
                        stringa = "Actualización de claves en curso. No desconecte el dispositivo."
                    Case LanguageString_t.WriteRom
                        stringa = "Programación ROM."
                    Case LanguageString_t.FwOld
                        stringa = "El firmware seleccionado es más antiguo que el instalado en el dispositivo."
                    Case LanguageString_t.TempFileMissing
                        stringa = "Falta el archivo temporal (código de error 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Verificación de la actualización"
                    Case LanguageString_t.Reconnect
                        stringa = "Desconecte y vuelva a conectar el dispositivo"

                    Case 27
                        stringa = "DISPOSITIVO"
                    Case 28
                        stringa = "AJUSTES"
                    Case 29
                        stringa = "IDIOMA"
                    Case 30
                        stringa = "INFO"
                    Case 31
                        stringa = "EXIT"
                    Case 32
                        stringa = "FIRMWARE"
                    Case 33
                        stringa = "HARDWARE"
                    Case 34
                        stringa = "MODELO"
                    Case 35
                        stringa = "INFO"
                    Case 36
                        stringa = "Hay una actualización disponible "
                    Case 37
                        ' In SP, 37 ends with a blank, unlike the EN text. Any trailing blank is
                        ' returned as it stands.
                        stringa = "para su dispositivo "
                    Case 38
                        stringa = "DESCARGA"
                    Case 39
                        stringa = "WIRELESS"
                    Case 40
                        stringa = "CABLE"
                    Case 41
                        stringa = "Notas sobre el lanzamiento"
                    Case 42
                        stringa = "Versión"
                    Case 43
                        stringa = "INSTRUCCIONES"
                    Case 44
                        stringa = "Actualización fallida"
                    Case 45
                        stringa = "Contactar con Zaldetia"
                    Case 46
                        stringa = "Conecte el dispositivo Zaldetia"
                    Case 47
                        stringa = "a través del puerto USB"
                    Case 48
                        stringa = "¿Está seguro de que desea continuar con la actualización del firmware?"

                    Case 49
                        stringa = "Sì"
                    Case 50
                        stringa = "NO"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Problemas de conexión a Internet"
                    Case 53
                        stringa = "Su dispositivo está actualizado"
                    Case 54
                        stringa = "Hay una nueva actualización de software disponible. Continúe con la actualización."
                    Case 55
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "¡Advertencia! Al final de la actualización, tendrá que repetir el emparejamiento Bluetooth con el movil."
                    Case 57
                        stringa = "Ya no será posible restaurar el DualMike a la versión anterior."
                    Case LanguageString_t.MsgDownload
                        stringa = "¡Atención! No desconecte hasta que finalice el procedimiento"

                End Select
            ' The PT block contains no break marker in any of its texts. The three Replace calls
            ' leave every PT result exactly as written.
            Case Language_t.PT
                Select Case x

                    Case LanguageString_t.WaitForDevice
                        stringa = "Esperando pelo dispositivo... "
                    Case LanguageString_t.DeviceNotFound
                        stringa = "Nenhum dispositivo encontrado!"
                    Case 2
                        stringa = "Escolha um firmware para a transferência..."
                    Case LanguageString_t.Aborted
                        stringa = "Upgrade cancelado."
                    Case 4
                        stringa = "Erro ao ler do dispositivo. Por favor, tente novamente."
                    Case 5
                        stringa = "Aviso! Este firmware não pode ser transferido para o seu dispositivo. Para obter informações, entre em contato com a assistência e comunique o código de erro 5."
                    Case LanguageString_t.PrepareDownload
                        stringa = "Preparatindo para a transferência... "
                    Case LanguageString_t.StartDownload
                        stringa = "Iniciando a transferência..."
                    Case LanguageString_t.TrasnferError
                        stringa = "Problema durante a transferência!"
                    Case 9
                        stringa = "Não foi possível iniciar o dispositivo!"
                    Case 10
                        stringa = "Não é possível instalar uma versão mais antiga que a já instalada no seu dispositivo"
                    Case LanguageString_t.FwEqual
                        ' getLangStr(PT, 11) returns one line ending in the question, because no
                        ' marker separates the statement from it.
                        stringa = "O firmware selecionado é o mesmo que está presente no dispositivo. Deseja continuar?"
                    Case LanguageString_t.DownloadActive
                        stringa = "Transferência em andamento. Não desconecte o dispositivo.."
                    Case 13
                        stringa = "Lendo as informações do dispositivo. Não desconecte o dispositivo."
                    Case LanguageString_t.Rebooting
                        stringa = "Reiniciando, por favor, aguarde .."
                    Case LanguageString_t.Sec
                        stringa = "seg"
                    Case LanguageString_t.ERROR_16
                        stringa = "Aviso! Este firmware não pode ser transferido para o seu dispositivo. Para obter informações, entre em contato com o suporte e comunique o código de erro 16."
                    Case LanguageString_t.ERROR_17
                        stringa = "Aviso! Este firmware não pode ser transferido para o seu dispositivo. Para obter informações, entre em contato com o suporte e comunique o código de erro 17."
                    Case LanguageString_t.ERROR_18
                        stringa = "Aviso! Este firmware não pode ser transferido para o seu dispositivo. Para obter informações, entre em contato com o suporte e comunique o código de erro 18."
                    Case LanguageString_t.ERROR_19
                        stringa = "Erro no procedimento de atualização. Verifique se você escolheu o firmware correto para o seu modelo de intercomunicador (código de erro 19)."
                    Case LanguageString_t.FwOldQuestion
                        stringa = "O firmware selecionado é mais antigo que o presente no dispositivo. Deseja continuar?"
                    Case LanguageString_t.WriteKeys
                        stringa = "Update keys in progress, do not disconnect."
                    Case LanguageString_t.WriteRom
                        stringa = "Programando a ROM."
                    Case LanguageString_t.FwOld
                        stringa = "O firmware selecionado é mais antigo que o presente no dispositivo."
                    Case LanguageString_t.TempFileMissing
                        stringa = "Arquivo temporário ausente (código de erro 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Verificação da atualização"
                    Case LanguageString_t.Reconnect
                        stringa = "Desconecte e reconecte o dispositivo"

                    Case 27
                        stringa = "DISPOSITIVO"
                    Case 28
                        stringa = "DEFINIÇÕES"
                    Case 29
                        stringa = "LÍNGUA"
                    Case 30
                        stringa = "INFO"
                    Case 31
                        stringa = "SAÍDA"
                    Case 32
                        stringa = "FIRMWARE"
                    Case 33
                        stringa = "HARDWARE"
                    Case 34
                        stringa = "MODELO"
                    Case 35
                        stringa = "INFO"
                    Case 36
                        stringa = "Uma nova atualização está disponível "
                    Case 37
                        stringa = "para o seu dispositivo"
                    Case 38
                        stringa = "DOWNLOAD"
                    Case 39
                        stringa = "SEM FIO"
                    Case 40
                        stringa = "CABO"
                    Case 41
                        stringa = "Notas de Lançamento"
                    Case 42
                        stringa = "Versão"
                    Case 43
                        stringa = "INSTRUÇÕES"
                    Case 44
                        stringa = "Atualização falhou"
                    Case 45
                        stringa = "Contactar Zaldetia"
                    Case 46
                        stringa = "Conecte o dispositivo Zaldetia"
                    Case 47
                        stringa = "através da porta USB"
                    Case 48
                        stringa = "Tem certeza de que deseja continuar com a atualização do FW?"
                    Case 49
                        stringa = "SIM"
                    Case 50
                        stringa = "NÃO"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Problemas de conexão com a Internet"
                    Case 53
                        stringa = "Seu dispositivo está atualizado"
                    Case 54
                        stringa = "Uma nova atualização de software está disponível, prossiga com a atualização"
                    Case 55
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "Aviso! No final da atualização, você deverá repetir o emparelhamento do Bluetooth com o Smartphone."

                    Case 57
                        stringa = "Não será mais possível restaurar o DualMike para a versão anterior."
                    Case LanguageString_t.MsgDownload
                        stringa = "Atenção! Não desconecte até que o procedimento seja concluído"

                End Select
            ' In the RO block, FwEqual and FwOldQuestion are the two texts with a marker, and both
            ' use the spaced upper-case form.
            Case Language_t.RO
                Select Case x

                    Case LanguageString_t.WaitForDevice
                        ' Several RO texts use the single ellipsis character "…" instead of three
                        ' dots. Replace does not touch it, and it counts as one character in the
                        ' string's length.
                        stringa = "Se așteaptă dispozitivul … "
                    Case LanguageString_t.DeviceNotFound
                        stringa = "Nu s-au găsit dispozitive!"
                    Case 2
                        stringa = "Vă rugăm să alegeți un firmware pentru transfer …"
                    Case LanguageString_t.Aborted
                        stringa = "Upgrade-ul a fost anulat."
                    Case 4
                        stringa = "Eroare la citirea de pe dispozitiv. Vă rugăm să încercați din nou."
                    Case 5
                        stringa = "Avertizare! Acest firmware nu poate fi transferat pe dispozitivul dvs. Pentru informații, contactați asistența și comunicați codul de eroare 5."
                    Case LanguageString_t.PrepareDownload
                        stringa = "Preparing for downloading the new firmware... "
                    Case LanguageString_t.StartDownload
                        stringa = "Pregătiri pentru transfer …"
                    Case LanguageString_t.TrasnferError
                        stringa = "Problemă în timpul transferului!"
                    Case 9
                        stringa = "Nu pot porni dispozitivul!"
                    Case 10
                        stringa = "Este posibil să utilizați doar aceleași versiuni de firmware sau mai recente decât cea instalată deja pe dispozitiv"
                    Case LanguageString_t.FwEqual
                        ' The same spaced upper-case marker as the SP block, removed together with
                        ' its leading space.
                        stringa = "Firmware-ul selectat este același cu cel prezent în dispozitiv. \ N" &
                                  "Doriți să continuați?"
                    Case LanguageString_t.DownloadActive
                        stringa = "Transfer în curs. Nu deconectați dispozitivul."
                    Case 13
                        stringa = "Citesc informațiile despre dispozitiv. Nu deconectați dispozitivul."
                    Case LanguageString_t.Rebooting
                        stringa = "Dispozitivul se repornește, așteptați..."
                    Case LanguageString_t.Sec
                        stringa = "sec"
                    Case LanguageString_t.ERROR_16
                        stringa = "Avertizare! Acest firmware nu poate fi transferat pe dispozitivul dvs. Pentru informații contactați asistența și comunicați codul de eroare 16."
                    Case LanguageString_t.ERROR_17
                        stringa = "Avertizare! Acest firmware nu poate fi transferat pe dispozitivul dvs. Pentru informații, contactați asistența și comunicați codul de eroare 17."
                    Case LanguageString_t.ERROR_18
                        stringa = "Avertizare! Acest firmware nu poate fi transferat pe dispozitivul dvs. Pentru informații, contactați asistența și comunicați codul de eroare 18."
                    Case LanguageString_t.ERROR_19
                        stringa = "Eroare în procedura de actualizare. Verificați dacă ați ales firmware-ul corect pentru modelul dvs. de interfon (cod de eroare 19)."
                    Case LanguageString_t.FwOldQuestion
                        ' As with FwEqual above, the second Replace turns "...în dispozitiv. \ N"
                        ' plus "Doriți să continuați?" into "...în dispozitiv.", then CRLF, then
                        ' "Doriți să continuați?", dropping the blank before the marker.
                        stringa = "Firmware-ul selectat este mai vechi decât cel prezent în dispozitiv. \ N" &
                                  "Doriți să continuați?"
                    Case LanguageString_t.WriteKeys
                        stringa = "Actualizarea cheilor este în desfășurare. Nu deconectați dispozitivul."
                    Case LanguageString_t.WriteRom
                        stringa = "Programare ROM."
                    Case LanguageString_t.FwOld
                        stringa = "Firmware-ul selectat este mai vechi decât cel prezent în dispozitiv."
                    Case LanguageString_t.TempFileMissing
                        stringa = "Lipsește fișierul temporar (cod de eroare 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Verificați actualizarea"
                    Case LanguageString_t.Reconnect
                        stringa = "Deconectați și reconectați dispozitivul"

                    Case 27
                        stringa = "DISPOZITIV"
                    Case 28
                        stringa = "SETĂRI"
                    Case 29
                        stringa = "LIMBĂ"
                    Case 30
                        stringa = "INFO"
                    Case 31
                        stringa = "IEȘIRE"
                    Case 32
                        stringa = "FIRMWARE"
                    Case 33
                        stringa = "HARDWARE"
                    Case 34
                        stringa = "MODEL"
                    Case 35
                        stringa = "INFO"
                    Case 36
                        stringa = "O nouă actualizare este disponibilă "
                    Case 37
                        stringa = "pentru dispozitivul dvs."
                    Case 38
                        stringa = "DESCARCA"
                    Case 39
                        stringa = "FĂRĂ FIR"
                    Case 40
                        stringa = "CABLU"
                    Case 41
                        stringa = "Note de lansare"
                    Case 42
                        stringa = "Versiune"
                    Case 43
                        stringa = "INSTRUCȚIUNI"
                    Case 44
                        stringa = "Actualizare esuata"
                    Case 45
                        stringa = "Contactați Zaldetia"
                    Case 46
                        stringa = "Conectați dispozitivul Zaldetia"
                    Case 47
                        stringa = "prin portul USB"
                    Case 48
                        stringa = "Sigur doriți să continuați cu actualizarea FW?"

                    Case 49
                        stringa = "DA"
                    Case 50
                        stringa = "NU"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Probleme de conexiune la internet"
                    Case 53
                        stringa = "Dispozitivul dvs. este actualizat"
                    Case 54
                        stringa = "O nouă actualizare software este disponibilă, continuați cu actualizarea"
                    Case 55
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "Avertizare! La sfârșitul actualizării va trebui să repetați asocierea Bluetooth cu smartphone-ul."
                    Case 57
                        stringa = "Nu va mai fi posibil să restaurați DualMike la versiunea anterioară."
                    Case LanguageString_t.MsgDownload
                        stringa = "Atenţie! Nu vă deconectați până la terminarea procedurii."

                End Select

            ' The Cyrillic literals compile as written only while this source file is saved in a
            ' Unicode encoding. The same applies to the accented texts of the other blocks.
            Case Language_t.RU
                ' None of the RU texts contains a marker. Both question texts come back on one
                ' line ending in a question mark, and the Replace calls change nothing in this
                ' block.
                Select Case x
                    Case LanguageString_t.WaitForDevice
                        stringa = "Ожидание устройства..."
                    Case LanguageString_t.DeviceNotFound
                        stringa = "Устройство не найдено!"
                    Case 2
                        stringa = "Пожалуйста, выберите ПО для загрузки..."
                    Case LanguageString_t.Aborted
                        stringa = "Обновление отменено."
                    Case 4
                        stringa = "Ошибка чтения устройства. Попробуйте ещё раз."
                    Case 5
                        stringa = "Внимание: Данная версия ПО не может быть загружена на Ваше устройство. Свяжитесь со службой поддержки (код ошибки 5)."
                    Case LanguageString_t.PrepareDownload
                        stringa = "Подготовка к загрузке нового ПО..."
                    Case LanguageString_t.StartDownload
                        stringa = "Начало загрузки..."
                    Case LanguageString_t.TrasnferError
                        stringa = "Ошибка передачи!"
                    Case 9
                        stringa = "Невозможно инициализировать устройство!"
                    Case 10
                        stringa = "Невозможно загрузить более раннюю версию ПО"
                    Case LanguageString_t.FwEqual
                        ' getLangStr(RU, 11) returns this single line unchanged, because it
                        ' contains no backslash.
                        stringa = "ПО той же версии, что на Вашем устройстве! Хотите продолжить?"
                    Case LanguageString_t.DownloadActive
                        stringa = "Идёт обновление ПО, не отключайте устройство."
                    Case 13
                        stringa = "Идёт чтение, не отключайте устройство."
                    Case LanguageString_t.Rebooting
                        stringa = "Перезагрузка устройства, пожалуйста, подождите.."
                    Case LanguageString_t.Sec
                        stringa = "сек"
                    Case LanguageString_t.ERROR_16
                        stringa = "Внимание: Данная версия ПО не может быть загружена на Ваше устройство. Свяжитесь со службой поддержки (код ошибки 16)."
                    Case LanguageString_t.ERROR_17
                        stringa = "Внимание: Данная версия ПО не может быть загружена на Ваше устройство. Свяжитесь со службой поддержки (код ошибки 17)."
                    Case LanguageString_t.ERROR_18
                        stringa = "Внимание: Данная версия ПО не может быть загружена на Ваше устройство. Свяжитесь со службой поддержки (код ошибки 18)."
                    Case LanguageString_t.ERROR_19
                        stringa = "Ошибка обновления. Убедитесь, что Вы выбрали корректную версию ПО, подходящую для Вашей модели устройства (код ошибки 19)."
                    Case LanguageString_t.FwOldQuestion
                        stringa = "ПО более ранней версии, чем на Вашем устройстве! Хотите продолжить?"
                    Case LanguageString_t.WriteKeys
                        stringa = "Обновление ключей, не отключайте устройство."
                    Case LanguageString_t.WriteRom
                        stringa = "Программирование ROM."
                    Case LanguageString_t.FwOld
                        stringa = "ПО более ранней версии, чем на Вашем устройстве!"
                    Case LanguageString_t.TempFileMissing
                        stringa = "Временный файл отсутствует (код ошибки 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Проверка обновления ПО"
                    Case LanguageString_t.Reconnect
                        stringa = "Пожалуйста, отключите и снова подключите устройство."

                    Case 27
                        stringa = "УСТРОЙСТВО"
                    Case 28
                        stringa = "НАСТРОЙКИ"
                    Case 29
                        stringa = "ЯЗЫК"
                    Case 30
                        stringa = "ИНФО"
                    Case 31
                        stringa = "ВЫХОД"
                    Case 32
                        stringa = "ПО"
                    Case 33
                        stringa = "ОБОРУДОВАНИЕ"
                    Case 34
                        stringa = "МОДЕЛЬ"
                    Case 35
                        stringa = "ИНФО"
                    Case 36
                        stringa = "Доступно обновление устройства "
                    Case 37
                        ' An empty text, which callers cannot tell apart from an unknown message
                        ' number.
                        stringa = ""
                    Case 38
                        stringa = "ЗАГРУЗИТЬ"
                    Case 39
                        stringa = "БЕСПРОВОДНОЙ"
                    Case 40
                        stringa = "КАБЕЛЬ"
                    Case 41
                        stringa = "Что нового"
                    Case 42
                        stringa = "Версия"
                    Case 43
                        stringa = "Инструкции"
                    Case 44
                        stringa = "Обновить не удалось"
                    Case 45
                        stringa = "Связаться с Zaldetia"
                    Case 46
                        stringa = "Подключить устройство Zaldetia"
                    Case 47
                        stringa = "через порт USB"
                    Case 48
                        stringa = "Вы уверены, что хотите продолжить обновление прошивки?"
                    Case 49
                        stringa = "Да"
                    Case 50
                        stringa = "Нет"
                    Case 51
                        stringa = "Ок"
                    Case 52
                        stringa = "Проблемы с интернет-соединением"
                    Case 53
                        stringa = "Ваше устройство обновлено"
                    Case 54
                        stringa = "Доступно новое обновление программного обеспечения. Продолжайте обновление."
                    Case 55
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "Предупреждение! В конце обновления вам нужно будет повторить сопряжение Bluetooth со смартфоном."
                    Case 57
                        stringa = "Восстановить DualMike до предыдущей версии больше невозможно."
                    Case LanguageString_t.MsgDownload
                        stringa = "Внимание! Не отключайте до завершения процедуры."


                End Select

            ' In the TR block, FwOldQuestion is the only text with a marker. FwEqual, below, has
            ' none.
            Case Language_t.TR
                Select Case x

                    Case LanguageString_t.WaitForDevice
                        stringa = "Cihaz bekleniyor... "
                    Case LanguageString_t.DeviceNotFound
                        stringa = "Hiçbir cihaz bulunamadı!"
                    Case 2
                        stringa = "Lütfen yükleme için bir ürün yazılımı seçin..."
                    Case LanguageString_t.Aborted
                        stringa = "Yükseltme iptal edildi."
                    Case 4
                        stringa = "Cihazdan okuma hatası. Lütfen tekrar deneyin."
                    Case 5
                        stringa = "Uyarı! Bu bellenim cihazınıza aktarılamaz. Bilgi için yardıma başvurun ve hata kodunu iletin 5."
                    Case LanguageString_t.PrepareDownload
                        stringa = "yazılım indirme Hazırlıkları..."
                    Case LanguageString_t.StartDownload
                        stringa = "yazılım indirmeyi başlatıyor..."
                    Case LanguageString_t.TrasnferError
                        stringa = "yazılım indirme sırasında sorun!"
                    Case 9
                        stringa = "Cihazı başlatamıyorum!"
                    Case 10
                        stringa = "Cihazınızda yüklü olandan yalnızca aynı veya sonraki bellenim sürümlerini kullanmak mümkündür."
                    Case LanguageString_t.FwEqual
                        ' With no marker, getLangStr(TR, 11) returns one line ending in the
                        ' question.
                        stringa = "Seçilen üretici yazılımı cihazda bulunanla aynı. Devam etmek istiyor musunuz?"
                    Case LanguageString_t.DownloadActive
                        stringa = "sürüm güncelleme devam ediyor. Cihazın bağlantısını kesmeyin."
                    Case 13
                        stringa = "Cihaz bilgilerini okuyorum. Cihazın bağlantısını kesmeyin."
                    Case LanguageString_t.Rebooting
                        stringa = "Cihaz yeniden başlatılıyor, lütfen bekleyin.."
                    Case LanguageString_t.Sec
                        stringa = "sec"
                    Case LanguageString_t.ERROR_16
                        stringa = "Uyarı! Bu bellenim cihazınıza aktarılamaz. Bilgi için desteğe başvurun ve hata kodu 16 iletin."
                    Case LanguageString_t.ERROR_17
                        stringa = "Uyarı! Bu bellenim cihazınıza aktarılamaz. Bilgi için desteğe başvurun ve hata kodu 17 iletin."
                    Case LanguageString_t.ERROR_18
                        stringa = "Uyarı! Bu bellenim cihazınıza aktarılamaz. Bilgi için desteğe başvurun ve hata kodu 18 iletin."
                    Case LanguageString_t.ERROR_19
                        stringa = "Güncelleme prosedüründe hata. Dahili telefon modeliniz için doğru bellenimi seçip seçmediğinizi kontrol edin (hata kodu 19)."
                    Case LanguageString_t.FwOldQuestion
                        ' The plain "\n" marker, with a space before it. Only the spaced forms " \
                        ' n" and " \ N" remove a leading space, so the first line here ends with
                        ' "eski. ", trailing blank included.
                        stringa = "Seçilen üretici yazılımı cihazda bulunandan daha eski. \nDevam etmek istiyor musunuz?"
                    Case LanguageString_t.WriteKeys
                        stringa = "Anahtar güncellemesi devam ediyor. Cihazın bağlantısını kesmeyin."
                    Case LanguageString_t.WriteRom
                        stringa = "ROM programlama."
                    Case LanguageString_t.FwOld
                        stringa = "Seçilen üretici yazılımı cihazda bulunandan daha eski."
                    Case LanguageString_t.TempFileMissing
                        stringa = "Eksik geçici dosya (Hata kodu 24)."
                    Case LanguageString_t._98PERCENTO
                        stringa = "Güncellemeyi doğrulayın"
                    Case LanguageString_t.Reconnect
                        stringa = "Aygıtın bağlantısını kesin ve yeniden bağlayın"

                    Case 27
                        ' The dotted capital İ in some TR labels (27, 29, 35) is a different
                        ' character from I. getLangStr makes no case conversion, so the labels
                        ' reach the caller exactly as written.
                        stringa = "CİHAZ"
                    Case 28
                        stringa = "AYARLAR"
                    Case 29
                        stringa = "DİL"
                    Case 30
                        stringa = "BİLGİ"
                    Case 31
                        stringa = "ÇIKIŞ"
                    Case 32
                        stringa = "YAZILIM"
                    Case 33
                        stringa = "DONANIM"
                    Case 34
                        stringa = "MODEL"
                    Case 35
                        stringa = "BİLGİ"
                    Case 36
                        ' TR splits the phrase differently from EN, but 36 again ends with a blank
                        ' and 37 starts without one. Joined in that order, they still give one
                        ' space between the parts.
                        stringa = "Cihazınız için yeni bir "
                    Case 37
                        stringa = "güncelleme mevcut"
                    Case 38
                        stringa = "İNDİR"
                    Case 39
                        stringa = "KABLOSUZ"
                    Case 40
                        stringa = "KABLO"
                    Case 41
                        stringa = "Sürüm notları"
                    Case 42
                        stringa = "Versiyon"
                    Case 43
                        stringa = "kullanım klavuzu"
                    Case 44
                        stringa = "Güncelleme başarısız"
                    Case 45
                        stringa = "Zaldetia ile iletişime geçiniz"
                    Case 46
                        stringa = "Zaldetia cihazını bağlayın"
                    Case 47
                        stringa = "USB bağlantı noktası aracılığıyla"
                    Case 48
                        stringa = "yazılım güncellemesine devam etmek istediğinizden emin misiniz?"
                    Case 49
                        stringa = "EVET"
                    Case 50
                        stringa = "HAYIR"
                    Case 51
                        stringa = "OK"
                    Case 52
                        stringa = "Internet bağlantı sorunları"
                    Case 53
                        stringa = "Cihazınız güncel"
                    Case 54
                        stringa = "Yeni bir Yazılım güncellemesi mevcut, güncellemeye devam edin"
                    Case 55
                        stringa = "Software aggiornato."
                    Case 56
                        stringa = "Uyarı! Güncellemenin sonunda Akıllı Telefon ile Bluetooth eşleştirmesini tekrarlamanız gerekecek."

                    Case 57
                        stringa = "DualMike'ı önceki sürüme geri yüklemek artık mümkün olmayacak."
                    ' The last Case of the last block. After both End Select lines, control
                    ' reaches the Replace calls for every Lang. For an out-of-range Lang they run
                    ' on the empty string and return it unchanged.
                    Case LanguageString_t.MsgDownload
                        stringa = "Dikkat! İşlem bitene kadar bağlantıyı kesmeyin."

                End Select

        End Select

        ' Replace is case-sensitive, which is why the lower-case and upper-case spaced forms each
        ' need their own call. This call covers " \ n": the space before it, the backslash, a
        ' space and a lower-case n. The whole sequence, leading space included, becomes CRLF.
        stringa = stringa.Replace(" \ n", vbCrLf)
        ' The upper-case spaced form used by the SP and RO texts. For example, "dispositivo. \
        ' N¿Continuar" becomes "dispositivo." followed by CRLF and "¿Continuar".
        stringa = stringa.Replace(" \ N", vbCrLf)
        ' The spaced forms contain no literal "\n", so this last call neither sees nor breaks
        ' them. It replaces the compact marker, keeping any space in front of it. Markers written
        ' in any other form, such as "\N", are left in the text unchanged.
        stringa = stringa.Replace("\n", vbCrLf)

        ' The line break is the Windows CRLF pair (vbCrLf), not a single LF.
        Return stringa

    End Function
    ''' <summary>
    ''' Reads the stored language number and returns the matching language. It does not assign
    ''' Lingua, so the caller must store the result there itself.
    ''' </summary>
    Public Function setLingua() As Language_t

        ' The stored numbers 0 to 8 map one to one onto the Language_t values with the same
        ' number.
        Select Case My.Settings.LinguaSW

            ' A stored 0 and any unmatched stored value both come back as EN. The result alone
            ' cannot show whether the setting held a valid 0.
            Case 0
                Return Language_t.EN
            ' Each Case returns at once, so nothing after the Select runs. The function's result
            ' is always the value of the first Case that matches.
            Case 1
                Return Language_t.IT
            Case 2
                Return Language_t.DE
            Case 3
                ' Case 3 returns SP and Case 4 returns FR. This follows the enum values 3 and 4,
                ' not the order of the blocks in getLangStr.
                Return Language_t.SP
            Case 4
                Return Language_t.FR
            Case 5
                Return Language_t.PT
            Case 6
                Return Language_t.RU
            Case 7
                Return Language_t.RO
            Case 8
                ' Case 8 is the last explicit mapping. A stored 9 or more falls to Case Else below
                ' until a new Case is added here.
                Return Language_t.TR
            ' Any other stored value falls back to English. A missing or out-of-range setting
            ' therefore never yields a language that getLangStr cannot answer.
            Case Else
                ' setLingua only reads the setting and never writes it. An out-of-range stored
                ' value stays as it is, and every later call returns EN again.
                Return Language_t.EN

        End Select

    End Function
End Module
