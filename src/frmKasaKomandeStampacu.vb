' Sends one command to a fiscal printer by dropping a file into a command folder, then waits for a
' reply file. The click handler writes the command, arms the file watchers and starts the timer.
' The watcher handlers read reply files and set the shared Potvrda and SveOk flags. Timer1 moves
' the progress bar and reports a timeout if no reply sets Potvrda first.
Imports System.IO

Public Class frmKasaKomandeStampacu


    ''' <summary>
    ''' Holds the text of the last error file read, with each line prefixed by a space.
    ''' </summary>
    Private GreskaOpis As String
    Private DrugiFileKreiran As Boolean
    Private progress As Integer
    Private broj As Integer = 0
    ''' <summary>
    ''' The watchers are armed before the command file is copied, so a reply that arrives quickly is
    ''' not missed.
    ''' </summary>
    Private Sub cmdBrisiArtikle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrisiArtikle.Click

        DrugiFileKreiran = True
        ' Each command waits its own full time for its own reply.
        progress = 0
        Potvrda = False
        SveOk = False
        Timer1.Start()
        ' Backslashes in the configured path are turned into the platform separator before the
        ' watcher uses it.
        FileSystemWatcher1.Path = vPutIz.Replace("\"c, Path.DirectorySeparatorChar)
        FileSystemWatcher1.EnableRaisingEvents = True
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            FileSystemWatcher2.Path = vPutArhiva.Replace("\"c, Path.DirectorySeparatorChar)
            FileSystemWatcher2.EnableRaisingEvents = True
        End If
        If vTipKase = "FP550" Or vTipKase = "FP550V7" Then
            ' For FP550 models the command is the text 140, copied over any existing CMD_001.TXT
            ' in the command folder.
            swFajlKomande = File.CreateText("\EVRILIX\CMD.TXT")
            swFajlKomande.WriteLine("140")
            swFajlKomande.Close()

            File.Copy("\EVRILIX\CMD.TXT", vPutKOMANDI & "\CMD_001.TXT", True)
        End If
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            ' For COLIBRI and FAVORITE the command is an empty ik.sys file, so its presence alone
            ' is the signal.
            swFajlKomande = File.CreateText("\EVRILIX\ik.sys")
            swFajlKomande.Close()
            File.Copy("\EVRILIX\ik.sys", vPutKOMANDI & "\ik.sys", True)

        End If

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        ' Each tick adds 10, so without a reply the timeout fires on the 100th tick, when progress
        ' reaches 1000 and passes 990.
        progress += 10
        ProgressBar1.Value = progress
        ' A Potvrda set by a watcher ends the wait on the next tick, and only the timeout path
        ' beeps and disarms the watchers.
        If progress > 990 Or Potvrda Then
            ProgressBar1.Value = 1000
            Timer1.Stop()
            If progress > 990 Then
                Console.Beep()
                Console.Beep()
                Console.Beep()
                MsgBox("U PREDVIDJENOM ROKU NIJE SIGAO ODGOVOR STAMPACA  ")
                Greska()
                ProgressBar1.Value = 0
            End If

        Else




        End If


    End Sub

    Private Sub FileSystemWatcher1_Created(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Created

        If vTipKase = "FP550" Or vTipKase = "FP550V7" Then
            ' The sleeps give the writing program time to release the reply file before it is read
            ' or deleted.
            If System.IO.File.Exists(vPutIz & "\CMD_001.OK") Then
                System.Threading.Thread.Sleep(500)
                System.IO.File.Delete(vPutIz & "\CMD_001.OK")
                SveOk = True
            End If

            If System.IO.File.Exists(vPutIz & "\CMD_001.ERR") Then
                System.Threading.Thread.Sleep(500)
                GreskaPrikazi(vPutIz & "\CMD_001.ERR")
                System.Threading.Thread.Sleep(500)
                System.IO.File.Delete(vPutIz & "\CMD_001.ERR")
                SveOk = False
                Greska()
            End If

            ' A communication error counts as a failure, and any OK file is deleted along with it.
            If System.IO.File.Exists(vPutIz & "\COMM.ERR") Then
                MsgBox("GRESKA U KOMUNIKACIJI, DAJ OK I IZADJI IZ PROGARAMA, RESTARTUJ LINK ")
                System.Threading.Thread.Sleep(500)
                System.IO.File.Delete(vPutIz & "\CMD_001.OK")
                System.IO.File.Delete(vPutIz & "\COMM.ERR")
                SveOk = False
                Greska()
            End If
        End If


        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            ' For these models an ik.sys in the reply folder carries an error message, while
            ' success arrives through FileSystemWatcher2.
            If System.IO.File.Exists(vPutIz & "\ik.sys") Then
                GreskaPrikazi(vPutIz & "\ik.sys")
                System.Threading.Thread.Sleep(500)
                System.IO.File.Delete(vPutIz & "\ik.sys")
                SveOk = False
                Greska()
            End If
        End If
        'procitam file sa greskom i stavim u string
        'ispisem odg greskeu msgbox
        'poslije OK iz msg boxa brisem file i sve u potpunosti
        'zasustavljem operaciju


        Potvrda = True
        ' Any file created in the reply folder, even one not checked above, marks the wait as
        ' answered and stops the timer.
        Timer1.Stop()
        ProgressBar1.Value = 0
    End Sub


    Private Sub FileSystemWatcher2_Created(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher2.Created
        ' For these models any file created in the archive folder counts as success.
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            SveOk = True
        End If

        Potvrda = True
    End Sub

    Private Sub GreskaPrikazi(ByVal Put As String)

        Dim fajl As StreamReader
        fajl = New StreamReader(Put)
        GreskaOpis = ""

        ' The loop reads at least once and joins the lines with spaces, so a file with lines A and
        ' B gives " A B".
        Do
            GreskaOpis = GreskaOpis & " " & fajl.ReadLine
        Loop Until fajl.EndOfStream
        fajl.Close()

        Console.Beep()
        Console.Beep()
        Console.Beep()
        MsgBox(GreskaOpis, , "Stampac javio gresku ,OPIS GRESKE KOJA SE JAVILA")



    End Sub
    ''' <summary>
    ''' Only switches the watchers off; the flags and the progress bar are left as they are.
    ''' </summary>
    Private Sub Greska()
        FileSystemWatcher1.EnableRaisingEvents = False
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            FileSystemWatcher2.EnableRaisingEvents = False
        End If
    End Sub

    Private Sub frmKasaKomandeStampacu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()
    End Sub

    Private Sub frmKasaKomandeStampacu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load only clears the counter; each click resets the flags itself.
        progress = 0

    End Sub
End Class
