Imports System.Net
Imports System.IO

Partial Public NotInheritable Class BigDisp
    Inherits Form

    ''' <summary>
    ''' Writes the translation table iPD_Regional.txt in the current directory, one
    ''' semicolon-separated row per phrase. The first column is the key text and the next three are
    ''' the German, Italian and Norwegian forms, in the order the header row names them.
    ''' OpenMode.Output replaces any existing file on every call.
    ''' </summary>
    Public Sub IniRegional()

        ' Any failing step is skipped without notice. If the file cannot be opened, every
        ' PrintLine fails quietly, no table is written and the caller gets no error.
        On Error Resume Next

        ' File number 1 must not already be open elsewhere when this runs, or FileOpen fails and
        ' the rows are lost under Resume Next.
        FileOpen(1, "iPD_Regional.txt", OpenMode.Output)

        ' Header row. Its column order decides which column every later row uses for each
        ' language.
        PrintLine(1, "Default;Deutsch;Italiano;Norsk;")

        PrintLine(1, "Idle;frei;libero;Ledig;")
        PrintLine(1, "Ringing;Ruft;Chiamata;Ringer;")
        PrintLine(1, "Handset;Handapparat;Ricevitore;Håndsett;")
        PrintLine(1, "Headphone;Kopfhörer;Cuffia;Hodesett;")
        PrintLine(1, "Handsfree;Freisprechen;Viva-voce;Høyttaler;")
        PrintLine(1, "Mute;Stumm;Muto;Mute (mic-sperre);")

        PrintLine(1, "Call closed;Ruf beendet;Chiam. terminata;Samtale avsluttet;")
        ' Leading spaces inside a column are written to the file as part of the text.
        PrintLine(1, " r.hold; gehalten; att. rem.;Hold;")
        PrintLine(1, "calls;Gespräche;chiamate;Anrop;")
        PrintLine(1, "Directory;Verzeichnis;Rubrica;Søk i telefonbok;")
        PrintLine(1, "Indirect dialing;Indirekte Wahl;Preparazione selezione;Indirekte oppkall;")
        PrintLine(1, "Action...............;Aktion...............;Azione...............;Aksjon...............;")
        PrintLine(1, "Use Phone display;Benützen Sie das Telf.;Utilizzate il telefono;Bruk telefonens display;")
        PrintLine(1, "for this operation;für diesen Vorgang;per questa operazione;i stedet for PC;")
        PrintLine(1, "Calls-(outbound);Rufe ausgehend;Chiamate in uscita ;Samtaler (utg.);")
        PrintLine(1, "Calls-(inbound);Rufe eingehend ;Chiamate in entrata ;Samtaler (inng.);")
        PrintLine(1, "Please dial;Bitte wählen;Selezionare;Vennligst ring;")
        PrintLine(1, "Calls ;Rufe ;Chiamate ;Anrop ;")
        PrintLine(1, "Destination reached;Ziel erreicht;Destinazione raggiunta;Forbindelse etablert;")
        PrintLine(1, "connected;Verbunden;Connessione;Forbindelse;")
        PrintLine(1, "Release Channel;Kanal frei;Canale libero;Linje ledig;")
        PrintLine(1, "Call cleared;Ruf beendet;Chiamata terminata;Samtale avsluttet;")
        PrintLine(1, "Call waiting;Anklopfen;Avviso di chiamata;Samtale venter;")
        PrintLine(1, "subscriber busy;Teiln. besetzt;Utente occupato;Abonnent opptatt;")
        PrintLine(1, "Recalls missed;Rückrufe verfehlt;richiamate mancate;Tilbakering misslyktes;")
        PrintLine(1, "Recall;Rückruf;Prenotazione;Tilbakering;")
        PrintLine(1, "Redial;Wahlwiederholung;riselezione;Gjenta;")
        PrintLine(1, "send-message;Nachricht senden;invia messaggio;Send melding;")
        PrintLine(1, "Subscriber;Teilnehmer;utente;Abonnent;")
        PrintLine(1, "Getting Channel;Verbindungsaufbau;chiamata in corso;Linje tildelt;")
        ' Same key as an earlier row but with a different Italian text, and both rows are written.
        PrintLine(1, "Destination reached;Ziel erreicht;in chiamata;Forbindelse etablert;")
        PrintLine(1, "Operation failed;Operation gescheitert;operazione fallita;Operasjon feilet;")
        PrintLine(1, "intrude;aufschalten;inclusione;bryte inn;")
        PrintLine(1, "diverted to;umgeleitet zu;deviato al;viderekoblet til;")

        ' Aufbau der Formen
        PrintLine(1, "main-menu;Hauptmenü;Menu principale;Hovedmeny;")
        PrintLine(1, "call-lists;Ruflisten;Liste chiamate;Samtalelogg")
        PrintLine(1, "directories;Suche (kombiniert);ricerca (comb.);Telefonbok;")
        PrintLine(1, "messages;Nachrichten;messaggi;Meldinger;")
        PrintLine(1, "user-setup;siehe Telefon;vedi telefono;Innst. aktiv bruker")
        PrintLine(1, "phone-setup;siehe Telefon ;vedi telefono;Telefoninnstillinger;")
        PrintLine(1, "user-list;siehe Telefon ;vedi telefono;Aktiver bruker;")
        PrintLine(1, "administration;Administration;configurazione;Administrasjon;")
        PrintLine(1, "active-recalls;Aktive Rückrufe;prenotazioni attive;Aktive tilbakering;")
        PrintLine(1, "Calls-(combined);Anrufe (kombin.);chiam. (combin.);Samtaler (alle);")
        PrintLine(1, "directory-input;Registereingabe;inserim. rubrica;Legg til i liste;")
        PrintLine(1, "Search-(combined);Suche (kombiniert);ricerca (comb.);Søking (kombinert);")
        PrintLine(1, "Search-(external);Suche (extern);ricerca (esterna);Søking (eksternt);")
        PrintLine(1, "Search-(local);Suche (lokal);ricerca (locale);Søking (lokalt);")
        PrintLine(1, "Search-(PBX);Suche (Zentrale);ricerca (in PBX);Søking (sentral);")

        PrintLine(1, "New-message;Neue Nachricht;Nuovo messaggio;Ny melding;")
        PrintLine(1, "messages(incoming);erhaltene Nachrichten;messaggi ricevuti;Meldinger (inn);")
        PrintLine(1, "messages(outgoing);gesendete Nachrichten;messaggi inviati;Meldinger (ut);")

        PrintLine(1, "Number;Nummer;numero;Nummer;")
        PrintLine(1, "Number:;Nummer:;numero:;Nummer:")
        PrintLine(1, "message;Nachricht;messaggio;Melding;")
        PrintLine(1, "for:;für:;per:;Til:;")
        PrintLine(1, "for;für;per;for;")
        PrintLine(1, "Action;Aktion;Azione;Aksjon;")
        PrintLine(1, "Indirect-dialling;Wahlvorbereitung;imposta selezione;Forbereder oppkall;")
        PrintLine(1, "Reply-message;Antworten;Rispondi;Svar på melding;")
        PrintLine(1, "Delete-entry;Eintrag löschen;cancella voce;Slett oppføring;")
        PrintLine(1, "Delete-list;Liste löschen;cancella lista;Slett liste;")
        PrintLine(1, "number unknown;Nummer unbekannt;Numero sconosciuto;Ukjent nummer;")

        ' Closing flushes the rows to disk and frees file number 1 for later use.
        FileClose(1)

    End Sub


    ''' <summary>
    ''' Tests the login to the phone by sending one authenticated HTTP request to the address typed
    ''' in IPadresse, and sets LinkOK from the answer. The reply body is read to the end but not
    ''' examined here.
    ''' </summary>
    Public Sub ErstWebStartup()
        Dim permissions As CredentialCache
        Dim credentials As NetworkCredential
        Dim resp As HttpWebResponse = Nothing
        Dim mystream As Stream
        Dim req As WebRequest
        Dim sr As StreamReader
        Dim readStr As String
        Try

            LinkOK = False
            ' MeineAdresse is not declared in this method, so the URL built here stays in the
            ' class after the call.
            MeineAdresse = "http://" & IPadresse.Text & "/!mod cmd PHONE FORMS xml_dump"
            credentials = New NetworkCredential(PhoneUser.Text, PhonePw.Text, "")
            permissions = New CredentialCache
            ' The credentials are registered only for this exact URI and the Basic scheme, so the
            ' PhoneUser and PhonePw values are sent when the phone asks for Basic authentication.
            permissions.Add(New Uri(MeineAdresse), "Basic", credentials)
            req = WebRequest.Create(MeineAdresse)
            req.Credentials = permissions
            ' GetResponse throws a WebException for failures such as an unreachable host or an
            ' error status like 401. Those cases go to the Catch block, not to the Else branch
            ' below.
            resp = req.GetResponse
            mystream = resp.GetResponseStream()
            sr = New StreamReader(mystream)
            readStr = sr.ReadToEnd()
            resp.Close()
            ' The status text must match exactly, trailing space included. Any other description
            ' counts as a failed login.
            If resp.StatusDescription = "OK " Then
                LinkOK = True
            Else
                MsgBox("connection to phone failed - please check IP-adress, phone user and phone password", , "Warning - NO LOGIN")


                LinkOK = False

            End If

            ' A nonzero Sitzung is ended through BD1.PhonePoll before it is set to zero, so a new
            ' login starts without a session. Only this path resets it, and after an exception
            ' Sitzung keeps its value.
            If BD1.Sitzung > 0 Then
                BD1.PhonePoll.End(BD1.Sitzung)

            End If
            BD1.Sitzung = 0
            Exit Sub

        Catch ex As Exception
            If Not resp Is Nothing Then resp.Close()
            ' Inside a Catch block the Err object is filled from the caught exception.
            If Err.Number <> 0 Then
                ' Only error number 5 shows the warning and brings this form back with Show. Every
                ' error number, 5 included, is then logged below.
                If Err.Number = 5 Then
                    MsgBox("connection to phone failed - please check plug, IP-adress, phone user and phone password", , "Warning - NO LOGIN")


                    LinkOK = False
                    Show()
                End If

                ' The log uses file number 99 and a relative path, so it lands in the current
                ' working directory and gets one appended line per error.
                FileOpen(99, "iPD_Log.txt", OpenMode.Append, OpenAccess.ReadWrite)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in ErstWebStartup>")

                FileClose(99)
                Exit Sub

            End If

        End Try
    End Sub

End Class
