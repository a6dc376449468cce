' Shows a waiting dialog while a fiscal cash register handles a receipt, and records the outcome
' in SveOk. On load, Prenesi stores the receipt rows and a receipt file is dropped into vPutKa in
' the form vTipKase selects. FileSystemWatcher1 then watches vPutIz for reply files, and for
' COLIBRI and FAVORITE FileSystemWatcher2 also watches the archive folder. Timer1 fills a progress
' bar until a watcher event sets Potvrda or the bar times out. A success reply starts the Timer2
' countdown, while an error shows the device's text and closes the form at once.
Imports System.IO
Imports System.Threading

Public Class frmCeka
    ''' <summary>
    ''' Raised by 10 per Timer1 tick; a value above 990 counts as a timeout.
    ''' </summary>
    Dim progress As Integer
    ''' <summary>
    ''' Timer2 tick count; the form closes when it reaches 20.
    ''' </summary>
    Dim broj As Integer = 0
    Dim GreskaOpis As String
    ''' <summary>
    ''' True at load, and the first FileSystemWatcher1 event clears it, so for COLIBRI and FAVORITE
    ''' only that event checks for an .OPIS file.
    ''' </summary>
    Dim DrugiFileKreiran As Boolean
    Dim NultiBon As Integer
    Dim strArr() As String
    Dim PutDoBona As String

    Private Sub frmCeka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DrugiFileKreiran = True
        ' The watcher is armed before the receipt file is written below, so a reply created after
        ' the write raises an event.
        FileSystemWatcher1.Path = vPutIz.Replace("\"c, Path.DirectorySeparatorChar)
        FileSystemWatcher1.EnableRaisingEvents = True

        progress = 0
        Timer1.Start()
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            FileSystemWatcher2.Path = vPutArhiva.Replace("\"c, Path.DirectorySeparatorChar)
            FileSystemWatcher2.EnableRaisingEvents = True
        End If
        If vTipKase = "FP550" Or vTipKase = "FP550V7" Or vTipKase = "GP550" Then
            ' The receipt rows are stored first, then the device reads the fixed name ABC_001.TXT.
            Prenesi()
            File.Copy("\EVRILIX\ABC.TXT", vPutKa + "\ABC_001.TXT", True)

        End If


        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            Prenesi()
            ' PredlozenBroj 42 gives 00042.BON. Because the file is copied to ABC.TXT and then
            ' renamed, the .BON name appears only after the copy is complete.
            PutDoBona = vPutKa + "\" + Format(PredlozenBroj, "00000") + ".BON"
            File.Copy("\EVRILIX\ABC.TXT", vPutKa + "\ABC.TXT", True)
            Rename(vPutKa + "\ABC.TXT", PutDoBona)

        End If


        If vTipKase = "HCPKasa" Then
            Prenesi()
            ' PredlozenBroj 42 gives RAC_000042.XML, which is written by the same copy-then-rename
            ' step.
            PutDoBona = vPutKa + "\RAC_" + Format(PredlozenBroj, "000000") + ".XML"
            File.Copy("\EVRILIX\ABC.TXT", vPutKa + "\ABC.TXT", True)
            Rename(vPutKa + "\ABC.TXT", PutDoBona)

        End If

        broj = 0

        ' The button stays disabled until Timer1 stops.
        cmdOK.Enabled = False
        lblRacunSuma.Text = Format(RacunSuma, "#,##0.00")
        lblKusur.Text = Format(Kusur, "#,##0.00")
        ' RacunSuma 950 and Kusur 50 show 1,000.00.
        lblPlaceno.Text = Format(RacunSuma + Kusur, "#,##0.00")
    End Sub
    ''' <summary>
    ''' Copies each KasaRacunRadni row whose BrojRacuna equals PredlozenBroj into KasaRacun over
    ''' cnADONet1, and puts the affected row count in Razno. Load calls it before the receipt file
    ''' is written, so the rows are stored whatever the device answers.
    ''' </summary>
    Private Sub Prenesi()
        mySelectComand.CommandType = CommandType.Text
        'INSERT tekst za SQL
        mySelectComand.CommandText = "INSERT INTO KasaRacun SELECT KasaRacunRadni.* FROM KasaRacunRadni WHERE KasaRacunRadni.BrojRacuna=" & PredlozenBroj
        mySelectComand.Connection = cnADONet1
        Razno = mySelectComand.ExecuteNonQuery
    End Sub

    ''' <summary>
    ''' With no reply, the 100th tick brings progress to 1000 and passes 990. A set Potvrda stops
    ''' the timer earlier, and only a timeout beeps and labels the button OK-Pozuri.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        progress += 10
        ProgressBar1.Value = progress
        If progress > 990 Or Potvrda = True Then
            ProgressBar1.Value = 1000
            Timer1.Stop()
            cmdOK.Enabled = True

            cmdOK.Text = "OK"
            If progress > 990 Then
                Console.Beep()
                Console.Beep()
                Console.Beep()

                cmdOK.Text = "OK-Pozuri"
            End If
            cmdOK.Focus()


        Else

        End If
    End Sub

    ''' <summary>
    ''' Runs on any created file and looks for the expected reply names, not at e.Name. Potvrda is
    ''' set at the end whatever was found.
    ''' </summary>
    Private Sub FileSystemWatcher1_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Created
        If vTipKase = "FP550" Or vTipKase = "FP550V7" Or vTipKase = "GP550" Then
            ' FP550 and GP550 keep a copy of the .OK file in \EVRILIX, but FP550V7 does not.
            ' Timer2 then counts down to closing.
            If File.Exists(vPutIz & "\ABC_001.OK") Then
                Thread.Sleep(500)

                If vTipKase = "FP550" Or vTipKase = "GP550" Then
                    File.Copy(vPutIz & "\ABC_001.OK", "\EVRILIX\ABC_001.OK", True)
                End If

                File.Delete(vPutIz & "\ABC_001.OK")
                SveOk = True
                Timer2.Start()

            End If
            If File.Exists(vPutIz & "\ABC_001.ERR") Then
                Thread.Sleep(500)
                GreskaPrikazi(vPutIz & "\ABC_001.ERR")
                Thread.Sleep(500)
                File.Delete(vPutIz & "\ABC_001.ERR")
                SveOk = False
                Me.Close()


            End If
            ' SveOk is still set True here. File.Delete does nothing when ABC_001.OK is absent.
            If File.Exists(vPutIz & "\COMM.ERR") Then

                MsgBox("GRESKA U KOMUNIKACIJI, DAJ OK I IZADJI IZ PROGARAMA, RESTARTUJ LINK ")
                Thread.Sleep(500)
                File.Delete(vPutIz & "\ABC_001.OK")

                File.Delete(vPutIz & "\COMM.ERR")
                SveOk = True
                Me.Close()
            End If
            If File.Exists(vPutIz & "\NOPAPER.ERR") Then

                ' The watcher is turned off so that no further events are handled while the
                ' message box is open.
                FileSystemWatcher1.EnableRaisingEvents = False

                MsgBox("NESTALO PAPIRA DAJTE OK  POSTO PROMENITE PAPIR I ODSATMPATE FISKALNI ISECAK", , "SACEKAJTE DA SE ODSTAMPA FISKALNI ISECAK")
                Thread.Sleep(500)
                File.Delete(vPutIz & "\ABC_001.OK")

                File.Delete(vPutIz & "\NOPAPER.ERR")
                SveOk = True
                Me.Close()

            End If

        End If


        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then


            If DrugiFileKreiran Then
                DrugiFileKreiran = False

                ' Here only an .OPIS file signals an error; its text is shown and both files for
                ' the receipt number are removed.
                If File.Exists(vPutIz + "\" + Format(PredlozenBroj, "00000") + ".OPIS") Then


                    GreskaPrikazi(vPutIz + "\" + Format(PredlozenBroj, "00000") + ".OPIS")
                    Thread.Sleep(500)
                    File.Delete(vPutIz + "\" + Format(PredlozenBroj, "00000") + ".ERR")

                    File.Delete(vPutIz + "\" + Format(PredlozenBroj, "00000") + ".OPIS")
                    SveOk = False
                    Me.Close()


                End If

            End If
        End If

        If vTipKase = "HCPKasa" Then
            If File.Exists(vPutIz + "\RAC_" + Format(PredlozenBroj, "000000") + ".OK") Then


                Thread.Sleep(500)
                File.Delete(vPutIz + "\RAC_" + Format(PredlozenBroj, "000000") + ".OK")

                SveOk = True
                Timer2.Start()

            End If
            If File.Exists(vPutIz + "\RAC_" + Format(PredlozenBroj, "000000") + ".ERR") Then
                ' The error file's path is also shown in the window title.
                Me.Text = vPutIz + "\RAC_" + Format(PredlozenBroj, "000000") + ".ERR"
                GreskaPrikazi(vPutIz + "\RAC_" + Format(PredlozenBroj, "000000") + ".ERR")
                Thread.Sleep(500)
                File.Delete(vPutIz + "\RAC_" + Format(PredlozenBroj, "000000") + ".ERR")
                SveOk = False
                Me.Close()
            End If
        End If

        Potvrda = True
    End Sub
    ''' <summary>
    ''' Joins every line into GreskaOpis with a leading space, then beeps and shows the text. The
    ''' loop reads at least once, so an empty file yields " ".
    ''' </summary>
    Private Sub GreskaPrikazi(ByVal Put As String)
        Dim objStreamReader2 As StreamReader
        objStreamReader2 = New StreamReader(Put)
        GreskaOpis = ""
        Do
            GreskaOpis += " " + objStreamReader2.ReadLine()

        Loop While objStreamReader2.EndOfStream = False
        objStreamReader2.Close()
        Console.Beep()
        Console.Beep()
        Console.Beep()

        MsgBox(GreskaOpis, , "Stampac javio gresku ,OPIS GRESKE KOJA SE JAVILA, U SVAKOM SLUCAJU PONISTAVA SE CEO RACUN")
    End Sub

    Private Sub FileSystemWatcher2_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher2.Created
        Thread.Sleep(500)

        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            ' Only COLIBRI and FAVORITE act on this event, and any path containing sys is skipped.
            If InStr(e.FullPath, "sys") = 0 Then
                ' Requiring exactly two parts limits this to files one folder below the watched
                ' path.
                strArr = e.Name.Split("\"c, Path.DirectorySeparatorChar)
                If strArr.Count = 2 Then
                    ' A length of Len - 4 from position 7 always reaches the end, so Mid takes the
                    ' rest of the name. Val stops at the first non-digit, so "00042.BON" gives 42.
                    NultiBon = CInt(Val(Mid(strArr(1), 7, Len(strArr(1)) - 4)))

                    ' Zero fails the receipt and closes the form at once, while any other number
                    ' succeeds and starts the countdown.
                    If NultiBon = 0 Then
                        MsgBox("ZAPAMTITE OVAJ FISKALNI ISECAK, OTISAO JE U NULTI BON")
                        SveOk = False
                        Potvrda = True
                        Timer2.Start()
                        Me.Close()
                    Else
                        SveOk = True
                        Potvrda = True
                        Timer2.Start()
                    End If


                End If

            End If
        End If




    End Sub


    Private Sub Cmd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdOK.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Close()
        Else

        End If
    End Sub

    ''' <summary>
    ''' The first tick shows OK(19), and the 20th tick shows OK(0) and closes the form.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        broj = broj + 1
        Me.cmdOK.Text = "OK(" & 20 - broj & ")"
        If broj = 20 Then
            Timer2.Stop()
            Me.Close()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Timers and watchers are stopped before Dispose, so no later tick or file event reaches the
    ''' closed form.
    ''' </summary>
    Private Sub frmCeka_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Timer1.Stop()
        Timer2.Stop()
        FileSystemWatcher1.EnableRaisingEvents = False
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            FileSystemWatcher2.EnableRaisingEvents = False
        End If
        Me.Dispose()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()

    End Sub
End Class
