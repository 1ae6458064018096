' Turns tagged screen text held in the shared strings sQ1 and sQ2 into numbered rows written
' through WrDsp. cild copies the n-th element between a start marker and an end marker into sQ2.
' TaussQ2 then reads one quoted attribute from sQ2 into Nib1. Because both overwrite these shared
' fields, callers run cild before TaussQ2 and restore sQ2 between elements. MenESub pages controls
' six rows at a time. Doloop lists controls one per row from a given index. Every handler appends
' its error to iPD_Log.txt.
Partial Public Class BigDisp
    Inherits System.Windows.Forms.Form


    'display-3 lines uit LCP
    'Generieke variablen


    Public Sub MenESub()
        'Menu en Managed Services Display
        Dim lp As Integer, yy As Integer, lc As Integer
        Dim sbx1 As String
        Dim xsq2 As Boolean
        Try
            ' Only a screen marked visible="true is paged as a menu; any other text goes to the
            ' else branch, which handles the message editor.
            If InStr(sQ2, "visible=""true") <> 0 Then
                Dim sQx As String
                ' sQx keeps the full text because cild and TaussQ2 overwrite sQ2 at each step; it
                ' is restored at the start and end of every pass.
                sQx = sQ2
                'Menu
                'Alle initiele element
                cild(sQ2, "<screen type=""ctrl", ">", 0)

                TaussQ2("name=""")
                ' Capitalises the first letter and keeps at most 23 characters.
                Nib1 = UCase(Mid(Nib1, 1, 1)) & Mid(Nib1, 2, 22)
                WrDsp(Nib1, 7, 2)
                lp = 0
                TaussQ2("ctrl-nr=""")
                ' ctrl-nr is a count, so yy is the last zero-based index; a missing or non-numeric
                ' value gives Val 0, so yy is -1 and the loop does not run.
                yy = Val(Nib1) - 1
                'Display space clean
                WrDsp("", 1, 10)
                WrDsp("", 2, 10)
                WrDsp("", 3, 10)
                WrDsp("", 4, 10)
                WrDsp("", 5, 10)
                WrDsp("", 6, 10)

                xsq2 = False
                For lp = 0 To yy
                    ' lc is lp mod 6, so controls fill rows 1 to 6 in pages; for example
                    ' ctrl-nr="8" gives lc 0 to 5, then 0 to 1.
                    lc = lp - Int(lp / 6) * 6 'lc bevat de rij nummer

                    sQ2 = sQx
                    'Toon actieve element
                    cild(sQ2, "<ctrl type=", "/>", lp)
                    ' Stops early when fewer elements exist than ctrl-nr claims.
                    If sQ2 = "" Then Return
                    TaussQ2("name=""")
                    If InStr(sQ2, "ctrl type=""text") <> 0 Then
                        Nib1 = Replace(Nib1, "-", " ")
                    End If
                    If InStr(sQ2, "ctrl type=""button") <> 0 Then
                        Regional(Nib1)
                        ' Appending 30 dots and cutting to 22 pads a button label to a fixed
                        ' width; "Dial" becomes "Dial" plus 18 dots.
                        Nib1 = Mid(Nib1 & ".............................." _
                        , 1, 22)
                    End If
                    sbx1 = UCase(Mid(Nib1, 1, 1)) & Mid(Nib1, 2, 22)
                    ' sQ2 still holds the element picked by cild, so active= is read from this
                    ' same control.
                    TaussQ2("active=""")
                    If Nib1 = "true" Then
                        xsq2 = True
                        cursorClear()
                        WrDsp("", lc + 1, 6)
                    End If
                    WrDsp(sbx1, lc + 1, 10)
                    ' Once the active control is seen, each later row on the same page also writes
                    ' code 11 on rows 1 to 6.
                    If xsq2 Then
                        WrDsp("", 1, 11)
                        WrDsp("", 2, 11)
                        WrDsp("", 3, 11)
                        WrDsp("", 4, 11)
                        WrDsp("", 5, 11)
                        WrDsp("", 6, 11)
                    End If
                    'Alle initiele element
                    sQ2 = sQx
                    ' At the sixth row of a page, a page with no active control is wiped with
                    ' codes 2 and 10 so the next page starts blank; xsq2 is reset so each page is
                    ' judged on its own.
                    If lc = 5 Then
                        If xsq2 = False Then WrDsp("", 1, 2)
                        If xsq2 = False Then WrDsp("", 1, 10)
                        If xsq2 = False Then WrDsp("", 2, 2)
                        If xsq2 = False Then WrDsp("", 2, 10)
                        If xsq2 = False Then WrDsp("", 3, 2)
                        If xsq2 = False Then WrDsp("", 3, 10)
                        If xsq2 = False Then WrDsp("", 4, 2)
                        If xsq2 = False Then WrDsp("", 4, 10)
                        If xsq2 = False Then WrDsp("", 5, 2)
                        If xsq2 = False Then WrDsp("", 5, 10)
                        If xsq2 = False Then WrDsp("", 6, 2)
                        If xsq2 = False Then WrDsp("", 6, 10)
                        xsq2 = False
                    End If
                Next
            Else

                ' Nib1 here is whatever the last caller left in it.
                WrDsp(Nib1, 8, 1)
                WrDsp(Nib1, 8, 12)
                WrDsp(Nib1, 8, 2)

                If InStr(sQ2, "name=""message") <> 0 Then

                    ' Pulls the call-lists form from sQ1 into sQ2, then narrows it to its editor
                    ' control to read that control's active flag.
                    cild(sQ1, "<form name=""call-lists", "/current>", 0)
                    cild(sQ2, "<ctrl type=""editor", "/>", 0)
                    If InStr(sQ2, "active=""true") <> 0 Then 'Alleen indien actief
                        WrDsp("", 6, 5)
                        WrDsp("", 1, 6)
                    Else
                        WrDsp("", 1, 5)
                        WrDsp("", 6, 6)
                    End If

                    'Hier Alle element
                    cild(sQ1, "<ctrl type=""editor", "/>", 0)
                    ' The text comes from the first editor in all of sQ1, not only from the
                    ' call-lists form; lc is still 0 here, so it is written on row 1.
                    TaussQ2("text=""")
                    WrDsp(Nib1, lc + 1, 14)

                    WrDsp("Action...............", 6, 10)

                    WrDsp("", 1, 11)
                    WrDsp("", 2, 11)
                    WrDsp("", 3, 11)
                    WrDsp("", 4, 11)
                    WrDsp("", 5, 11)
                    WrDsp("", 6, 11)
                    WrDsp("", 7, 11)
                End If
            End If
        Catch ex As Exception
            If Err.Number <> 0 Then
                ' The error is appended with time and number on file number 99, and the file is
                ' closed again so the next handler can reuse that number.
                FileOpen(99, "iPD_Log.txt", OpenMode.Append)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in Mensub>")
                FileClose(99)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clears code 5 on rows 1 to 6, then writes a two-line notice on rows 1 and 2.
    ''' </summary>
    Private Sub usePhone()
        cursorClear()
        WrDsp("Use Phone display", 1, 2)
        WrDsp("for this operation", 2, 2)
    End Sub

    ''' <summary>
    ''' Lists controls one per row from the zero-based index lc, writing row lc+1 with code 2 and
    ''' then with code 6 if active, else code 5.
    ''' </summary>
    Private Sub Doloop(ByVal sqb As String, ByVal lc As Integer)
        '15-2-2007 Een sub gemaak aangezien dit bij 7970 weer anders is
        'doloop> Invoer tot en met '<form" Hele technisch om de goede uitval te hebben. 
        Dim sn As String
        Try
            Do
                sQ2 = sqb
                cild(sqb, "<ctrl type=", "/>", lc)
                TaussQ2("name=""")
                sn = Nib1 ' geeft aan in menu principe
                TaussQ2("text=""")
                If Nib1 = "" Then
                    Nib1 = sn
                Else
                    ' The label is the name alone, or name:text when a text attribute exists, cut
                    ' to 22 characters.
                    Nib1 = sn & ":" & Nib1
                End If
                Nib1 = Mid(Nib1, 1, 22)
                If InStr(sQ2, "ctrl type=""text") <> 0 Then
                    Nib1 = Replace(Nib1, "-", " ")
                End If
                If InStr(sQ2, "ctrl type=""button") <> 0 Then
                    Regional(Nib1)
                    Nib1 = Mid(Nib1 & ".............................." _
                    , 1, 22)
                End If
                Nib1 = UCase(Mid(Nib1, 1, 1)) & Mid(Nib1, 2, 22)
                WrDsp(Nib1, lc + 1, 2)
                If InStr(sQ2, "active=""true") <> 0 Then
                    WrDsp(Nib1, lc + 1, 6)
                Else
                    WrDsp(Nib1, lc + 1, 5)
                End If
                lc = lc + 1
                ' The loop ends after row 9 or once cild finds no further element; in that case
                ' the empty sQ2 still writes one blank row first.
                If lc > 8 Then sQ2 = ""
            Loop Until sQ2 = ""
        Catch ex As Exception
            If Err.Number <> 0 Then
                FileOpen(99, "iPD_Log.txt", OpenMode.Append)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in Doloop>")
                FileClose(99)
            End If
        End Try
    End Sub
    '17-2-2005
    Private Sub cursorClear()
        'Try to clean cursor
        'Results in no blinking cursor...
        WrDsp("", 1, 5)
        WrDsp("", 2, 5)
        WrDsp("", 3, 5)
        WrDsp("", 4, 5)
        WrDsp("", 5, 5)
        WrDsp("", 6, 5)
    End Sub
    Private Function rechtsb(ByVal links As String, ByVal rechts As String)
        links = LTrim(RTrim(links))
        rechts = LTrim(RTrim(rechts))
        'Onderstaande plaatst de 2 links richts aan elkaar
        'Actie is de string bijvoorbeeld '1............Extensie+123'
        'Wordt dan afgekapt naar 22 karacters
        Dim xx As Integer
        xx = Len(rechts)
        ' Right-aligns rechts after links: links is cut or padded to 20 minus the length of
        ' rechts, then a space and rechts follow; "1" and "Ext+123" (length 7) give 13 + 1 + 7 =
        ' 21 characters.
        rechtsb = Mid(Mid((links + Space(22)), 1, 20 - xx) & " " & rechts, 1, 22)

    End Function


    Private Sub TaussQ2(ByVal SuchText As String)
        'SuchText geeft aan wat er uit element ctrl type= gehaald moet woren.
        Nib1 = ""
        Try
            Dim ux As Integer
            ux = InStr(sQ2, SuchText)
            ' An absent attribute leaves Nib1 empty.
            If ux = 0 Then Exit Sub
            Nib1 = Mid(sQ2, ux + Len(SuchText))
            ux = InStr(Nib1, """")
            ' A quote at position 1 (empty value) or no closing quote gives an empty Nib1;
            ' name="Dial" yields Dial.
            If ux < 2 Then Nib1 = "" : Exit Sub
            Nib1 = Mid(Nib1, 1, ux - 1)
        Catch ex As Exception
            If Err.Number <> 0 Then
                FileOpen(99, "iPD_Log.txt", OpenMode.Append)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in TaussQ2>")
                FileClose(99)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Finds the zero-based element-th occurrence of cname in sQx and stores it in sQ2, from cname
    ''' up to the first character of cend; sQx is ByVal, so the caller's text is unchanged.
    ''' </summary>
    Private Sub cild(ByVal sQx As String, ByVal cname As String, ByVal cend As String, ByVal element As Integer)
        'Bij functie id zit de functienaam bijvoorbeeld 0-Enter.... in een extra veld
        'Het idee hoort echter bij name
        sQ2 = ""
        Dim i, ux1, ux2 As Integer
        Try

            ' Each pass skips one element by cutting sQx past its end marker.
            For i = 1 To element
                ux1 = InStr(sQx, cname) 'Zoeken cname in sQx
                If ux1 > 0 Then 'Indien gevonden
                    sQx = Mid(sQx, ux1) 'Zet eerste teken sQx op ux1
                    ux2 = InStr(sQx, cend) + Len(cend) 'Zoek cend in sQx
                    If ux2 > 0 Then sQx = Mid(sQx, ux2) 'Indien gevonden verkort sQx vanaf ux2
                End If
            Next 'Lus terug als element>1
            ' If cname is not found, sQ2 stays empty, which callers test in order to stop.
            ux1 = InStr(sQx, cname) 'Zoeken cname in sQx
            If ux1 > 0 Then
                sQ2 = Mid(sQx, ux1) 'Zet resultaat in sQ2
                ux2 = InStr(sQ2, cend) 'Zoek cend in sQ2
                If ux2 > 0 Then
                    ' ux2 is the start of cend, so only its first character is kept, such as the
                    ' "/" of "/>".
                    sQ2 = Mid(sQ2, 1, ux2) 'Verkort sQ2 vanaf ux2
                Else
                    sQ2 = "" 'Wis sQ2
                End If
            End If
        Catch ex As Exception
            If Err.Number <> 0 Then
                FileOpen(99, "iPD_Log.txt", OpenMode.Append)
                PrintLine(99, Now & " Event:" & Str(Err.Number) & " " & Err.Description & " <error in cild>")
                FileClose(99)
            End If
        End Try

    End Sub
End Class
