Imports System
Imports System.Net
Imports System.IO
Imports System.Diagnostics
Imports Microsoft.VisualBasic

Public Class MenyF

    ' Installera PDF knappen borttagen..
    Dim sokvag As String
    ''' <summary>
    ''' Each of these five flags is set to "Ja" by parserad when MENU.txt has a line with the
    ''' matching three-letter prefix. Otherwise it stays Nothing, and every comparison with "Ja" in
    ''' MenyF_Load and UppdatCB_CheckedChanged is then false, so the related buttons stay hidden.
    ''' </summary>
    Dim OLFFinns As String
    Dim REDFinns As String
    Dim LONFinns As String
    Dim RECFinns As String
    Dim MEDFinns As String

    ''' <summary>
    ''' Starts the program straight from the folder in sokvag. No separator is added here, because
    ''' the application base directory normally already ends with one.
    ''' </summary>
    Private Sub OLFB_Click(sender As Object, e As EventArgs) Handles OLFB.Click
        Process.Start(sokvag & "DradariaOLFnet.exe")
    End Sub

    Private Sub MenyF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' sokvag has to be set before laslokal runs, because both the MENU.txt path and every
        ' later Process.Start and update path are built from it.
        sokvag = AppDomain.CurrentDomain.BaseDirectory
        VersionL.Text = "Meny Ver: MS Visual Studio 2013 Build 20140318a"
        LocationL.Text = "Program map: " & sokvag
        ' The flags must be read before the checks below. A missing or unreadable MENU.txt leaves
        ' them all Nothing, which hides every optional start and update button handled in this
        ' method.
        laslokal()
        ' Start buttons for REC and LON are set to visible or hidden both ways. For OLF, MED and
        ' RED only the hiding branch does anything, so those buttons keep their designer
        ' visibility when the flag is "Ja".
        If RECFinns = "Ja" Then
            RECEPTB.Visible = True
        Else
            RECEPTB.Visible = False
        End If

        If LONFinns = "Ja" Then
            LonB.Visible = True
        Else
            LonB.Visible = False
        End If

        ' When the module is absent, its update button is hidden here too, so it stays hidden
        ' until UppdatCB rechecks the flags.
        If OLFFinns = "Ja" Then

        Else
            OLFB.Visible = False
            VOLFUP.Visible = False
        End If

        If MEDFinns = "Ja" Then

        Else
            MEDLEMSB.Visible = False
            VmedlemsregB.Visible = False
        End If

        If REDFinns = "Ja" Then

        Else
            REDB.Visible = False
            DradariaREDnetUP.Visible = False
        End If

    End Sub

    Private Sub REDB_Click(sender As Object, e As EventArgs) Handles REDB.Click
        Process.Start(sokvag & "DradariaREDnet.exe")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Replaces the local DradariaOLFnet.exe with the copy on the FTP server, but only after the
    ''' user confirms with OK. The caption asks that the program not be running, because overwriting
    ''' a running executable would fail.
    ''' </summary>
    Private Sub VOLFUP_Click(sender As Object, e As EventArgs) Handles VOLFUP.Click
        Dim message As String, caption As String
        Dim buttons As MessageBoxButtons
        message = "Vill du verkligen uppdatera DradariaOLFnet programet ?"
        caption = "OBS:Se till att inte programet körs!!"
        buttons = MessageBoxButtons.OKCancel
        Dim result As DialogResult

        ' Displays the MessageBox.
        result = MessageBox.Show(message, caption, buttons)

        ' Cancel or closing the dialog skips everything below, so nothing is downloaded or
        ' written.
        If result = DialogResult.OK Then

            'FTP uppdatering ny

            Dim inFil As String
            Dim utFil As String

            inFil = "ftp://ftp.updates.example/downloads/DradariaOLFnet.exe"
            ' The local target is built from the same folder that OLFB_Click starts the program
            ' from, so the updated file is the one the start button runs.
            utFil = sokvag & "\DradariaOLFnet.exe"

            ' The FTP scheme in the address makes WebRequest.Create return an FtpWebRequest. The
            ' method and credentials must be set before GetResponse sends the request.
            Dim request As FtpWebRequest = WebRequest.Create(inFil)

            Console.WriteLine("Downloading: " + inFil)
            request.Credentials = New Net.NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
            ' With KeepAlive off, the FTP control connection closes after this one download
            ' instead of staying open for reuse.
            request.KeepAlive = False
            ' Binary mode moves the executable byte for byte. ASCII mode could rewrite line-ending
            ' bytes and corrupt it.
            request.UseBinary = True
            request.Method = WebRequestMethods.Ftp.DownloadFile

            Using response As FtpWebResponse = request.GetResponse()
                Using responseStream As Stream = response.GetResponseStream()
                    ' The download goes into a side file with ".ny" appended, so the existing
                    ' executable stays as it was if the transfer throws partway. FileMode.Create
                    ' truncates any ".ny" file left from an earlier run.
                    Using fileStream As New FileStream(utFil & ".ny", FileMode.Create)
                        ' The 2048-byte buffer (indices 0 to 2047) caps each read. For example, a
                        ' 5000-byte file arrives in reads of at most 2048, 2048 and 904 bytes,
                        ' followed by a read of 0.
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0
                        Do
                            ' Only the count actually read is written, so a short last chunk adds
                            ' no stale bytes. The last read returns 0 at end of stream, writes
                            ' nothing and ends the loop.
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)
                            Console.Write(".")
                        Loop Until read = 0
                        responseStream.Close()
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                    responseStream.Close()
                End Using
            End Using
            ' Copying the finished side file over the target happens only after all streams are
            ' closed, so the whole download is on disk. WriteAllBytes overwrites the existing
            ' executable, or creates it if it is missing.
            File.WriteAllBytes(utFil, File.ReadAllBytes(utFil & ".ny"))
            ' Removing the side file leaves only the updated executable. If the copy above throws,
            ' this line is not reached and the ".ny" file stays.
            File.Delete(utFil & ".ny")
            MessageBox.Show("Uppdateringen utfört!")
        End If

    End Sub

    ''' <summary>
    ''' Follows the same confirm, download to ".ny", copy over and delete steps as VOLFUP_Click, for
    ''' DradariaREDnet.exe.
    ''' </summary>
    Private Sub DradariaREDnetUP_Click(sender As Object, e As EventArgs) Handles DradariaREDnetUP.Click
        Dim message As String, caption As String
        Dim buttons As MessageBoxButtons
        message = "Vill du verkligen uppdatera DradariaREDnet programet ?"
        caption = "OBS:Se till att inte programet körs!!"
        buttons = MessageBoxButtons.OKCancel
        Dim result As DialogResult

        ' Displays the MessageBox.
        result = MessageBox.Show(message, caption, buttons)
        If result = DialogResult.OK Then

            Dim inFil As String
            Dim utFil As String

            inFil = "ftp://ftp.updates.example/downloads/DradariaREDnet.exe"
            utFil = sokvag & "\DradariaREDnet.exe"

            Dim request As FtpWebRequest = WebRequest.Create(inFil)

            Console.WriteLine("Downloading: " + inFil)
            request.Credentials = New Net.NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
            request.KeepAlive = False
            request.UseBinary = True
            request.Method = WebRequestMethods.Ftp.DownloadFile

            Using response As FtpWebResponse = request.GetResponse()
                Using responseStream As Stream = response.GetResponseStream()
                    Using fileStream As New FileStream(utFil & ".ny", FileMode.Create)
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0
                        Do
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)
                            Console.Write(".")
                        Loop Until read = 0
                        responseStream.Close()
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                    responseStream.Close()
                End Using
            End Using
            File.WriteAllBytes(utFil, File.ReadAllBytes(utFil & ".ny"))
            File.Delete(utFil & ".ny")
            MessageBox.Show("Uppdateringen utfört!")
        End If
    End Sub

    ''' <summary>
    ''' Starts the REC program. RECEPTB is only visible when MENU.txt listed a REC line.
    ''' </summary>
    Private Sub RECEPTB_Click(sender As Object, e As EventArgs) Handles RECEPTB.Click
        Process.Start(sokvag & "DradariaRECEPTnet.exe")
    End Sub

    ''' <summary>
    ''' Updates DradariaRECEPTnet.exe with the same confirm, download to ".ny", copy over and delete
    ''' steps as the other update handlers. The button is only shown while UppdatCB is checked and
    ''' RECFinns is "Ja".
    ''' </summary>
    Private Sub DradariaRECEPTB_Click(sender As Object, e As EventArgs) Handles DradariaRECEPTB.Click
        Dim message As String, caption As String
        Dim buttons As MessageBoxButtons
        message = "Vill du verkligen uppdatera DradariaRECEPTnet programet ?"
        caption = "Obs:Se till att inte programet körs!!"
        buttons = MessageBoxButtons.OKCancel
        Dim result As DialogResult

        ' Displays the MessageBox.
        result = MessageBox.Show(message, caption, buttons)
        If result = DialogResult.OK Then

            Dim inFil As String
            Dim utFil As String

            inFil = "ftp://ftp.updates.example/downloads/DradariaRECEPTnet.exe"
            utFil = sokvag & "\DradariaRECEPTnet.exe"

            Dim request As FtpWebRequest = WebRequest.Create(inFil)

            Console.WriteLine("Downloading: " + inFil)
            request.Credentials = New Net.NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
            request.KeepAlive = False
            request.UseBinary = True
            request.Method = WebRequestMethods.Ftp.DownloadFile

            Using response As FtpWebResponse = request.GetResponse()
                Using responseStream As Stream = response.GetResponseStream()
                    Using fileStream As New FileStream(utFil & ".ny", FileMode.Create)
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0
                        Do
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)
                            Console.Write(".")
                        Loop Until read = 0
                        responseStream.Close()
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                    responseStream.Close()
                End Using
            End Using
            File.WriteAllBytes(utFil, File.ReadAllBytes(utFil & ".ny"))
            File.Delete(utFil & ".ny")
            MessageBox.Show("Uppdateringen utfört!")
        End If
    End Sub

    ''' <summary>
    ''' Starts the LON program from the application folder. LonB is shown only when LONFinns is
    ''' "Ja".
    ''' </summary>
    Private Sub LonB_Click(sender As Object, e As EventArgs) Handles LonB.Click
        Process.Start(sokvag & "DradariaLONnet.exe")
    End Sub

    ''' <summary>
    ''' Updates DradariaLONnet.exe with the same FTP-to-side-file steps. It is reachable only when
    ''' UppdatCB is checked and the LON flag is set.
    ''' </summary>
    Private Sub Lonuppdb_Click(sender As Object, e As EventArgs) Handles Lonuppdb.Click
        Dim message As String, caption As String
        Dim buttons As MessageBoxButtons
        message = "Vill du verkligen uppdatera DradariaLONnet programet ?"
        caption = "OBS:Se till att inte programet körs!!"
        buttons = MessageBoxButtons.OKCancel
        Dim result As DialogResult

        ' Displays the MessageBox.
        result = MessageBox.Show(message, caption, buttons)
        If result = DialogResult.OK Then

            Dim inFil As String
            Dim utFil As String

            inFil = "ftp://ftp.updates.example/downloads/DradariaLONnet.exe"
            utFil = sokvag & "\DradariaLONnet.exe"

            Dim request As FtpWebRequest = WebRequest.Create(inFil)

            Console.WriteLine("Downloading: " + inFil)
            request.Credentials = New Net.NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
            request.KeepAlive = False
            request.UseBinary = True
            request.Method = WebRequestMethods.Ftp.DownloadFile

            Using response As FtpWebResponse = request.GetResponse()
                Using responseStream As Stream = response.GetResponseStream()
                    Using fileStream As New FileStream(utFil & ".ny", FileMode.Create)
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0
                        Do
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)
                            Console.Write(".")
                        Loop Until read = 0
                        responseStream.Close()
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                    responseStream.Close()
                End Using
            End Using
            File.WriteAllBytes(utFil, File.ReadAllBytes(utFil & ".ny"))
            File.Delete(utFil & ".ny")
            MessageBox.Show("Uppdateringen utfört!")
        End If
    End Sub

    ''' <summary>
    ''' Reads MENU.txt from the application folder line by line and hands each line to parserad,
    ''' which sets the module flags. It is public, but MenyF_Load calls it before it checks any
    ''' flag.
    ''' </summary>
    Public Sub laslokal()
        Try

            Dim line As String
            'start of reading the file contents

            Dim sr As StreamReader
            ' If the file is missing, this constructor throws. The Catch below then only writes
            ' the message to the console, so the form still loads, with all flags unset.
            sr = New StreamReader(sokvag & "MENU.txt")

            Do

                line = sr.ReadLine

                ' The loop checks for end of file only after parsing, so parserad also gets the
                ' final Nothing. Strings.Left turns Nothing into an empty result, which matches no
                ' prefix and changes no flag.
                parserad(line)

            Loop Until line Is Nothing

            sr.Close()
        Catch E As Exception

            ' Let the user know what went wrong.
            Console.WriteLine("The file could not be read:")
            Console.WriteLine(E.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Sets a module flag when the line starts with one of five three-letter prefixes. For example,
    ''' "LON anything" sets LONFinns, while "LO" or " LON" match nothing because only the first
    ''' three characters are compared.
    ''' </summary>
    Public Function parserad(ByVal rad As String)

        ' The function always returns "JA", and laslokal ignores the result. The flags themselves
        ' are set to "Ja", the exact text the visibility checks compare against.
        parserad = "JA"

        ' Flags are only ever switched on, never cleared, so duplicate lines are harmless and the
        ' order of lines in MENU.txt does not matter.
        If Strings.Left(rad, 3) = "OLF" Then
            OLFFinns = "Ja"
        End If

        If Strings.Left(rad, 3) = "RED" Then
            REDFinns = "Ja"
        End If

        If Strings.Left(rad, 3) = "LON" Then
            LONFinns = "Ja"
        End If

        If Strings.Left(rad, 3) = "REC" Then
            RECFinns = "Ja"
        End If

        If Strings.Left(rad, 3) = "MED" Then
            MEDFinns = "Ja"
        End If

    End Function

    ''' <summary>
    ''' Shows the update controls while the checkbox is checked and hides them all when it is
    ''' unchecked. Each update button appears only if its module flag is "Ja", so checking the box
    ''' never reveals an update button for a module missing from MENU.txt.
    ''' </summary>
    Private Sub UppdatCB_CheckedChanged(sender As Object, e As EventArgs) Handles UppdatCB.CheckedChanged
        If UppdatCB.Checked Then
            Label1.Visible = True
        Else
            Label1.Visible = False
        End If

        ' Each block has the same two-level shape. Checked plus flag means visible, and any other
        ' combination means hidden, so the state is recomputed from scratch on every toggle.
        If UppdatCB.Checked Then
            If RECFinns = "Ja" Then
                DradariaRECEPTB.Visible = True
            Else
                DradariaRECEPTB.Visible = False
            End If
        Else
            DradariaRECEPTB.Visible = False
        End If

        If UppdatCB.Checked Then
            If LONFinns = "Ja" Then
                Lonuppdb.Visible = True
            Else
                Lonuppdb.Visible = False
            End If
        Else
            Lonuppdb.Visible = False
        End If

        If UppdatCB.Checked Then
            If OLFFinns = "Ja" Then
                VOLFUP.Visible = True
            Else
                VOLFUP.Visible = False

            End If
        Else
            VOLFUP.Visible = False
        End If

        If UppdatCB.Checked Then
            If REDFinns = "Ja" Then
                DradariaREDnetUP.Visible = True
            Else
                DradariaREDnetUP.Visible = False
            End If
        Else
            DradariaREDnetUP.Visible = False
        End If

        If UppdatCB.Checked Then
            If MEDFinns = "Ja" Then
                VmedlemsregB.Visible = True
            Else
                VmedlemsregB.Visible = False
            End If
        Else
            VmedlemsregB.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Updates VMedlemsreg.exe with the same confirm, download to ".ny", copy over and delete
    ''' steps, gated by MEDFinns through UppdatCB.
    ''' </summary>
    Private Sub VmedlemsregB_Click(sender As Object, e As EventArgs) Handles VmedlemsregB.Click
        Dim message As String, caption As String
        Dim buttons As MessageBoxButtons
        message = "Vill du verkligen uppdatera VMedlemsreg programet ?"
        caption = "Obs:Se till att inte programet körs!!"
        buttons = MessageBoxButtons.OKCancel
        Dim result As DialogResult

        ' Displays the MessageBox.
        result = MessageBox.Show(message, caption, buttons)
        If result = DialogResult.OK Then

            Dim inFil As String
            Dim utFil As String

            inFil = "ftp://ftp.updates.example/downloads/VMedlemsreg.exe"
            ' This path appends the file name directly to sokvag, just as MEDLEMSB_Click does when
            ' it starts the program, so the update replaces the file that button runs.
            utFil = sokvag & "VMedlemsreg.exe"

            Dim request As FtpWebRequest = WebRequest.Create(inFil)

            Console.WriteLine("Downloading: " + inFil)
            request.Credentials = New Net.NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
            request.KeepAlive = False
            request.UseBinary = True
            request.Method = WebRequestMethods.Ftp.DownloadFile

            Using response As FtpWebResponse = request.GetResponse()
                Using responseStream As Stream = response.GetResponseStream()
                    Using fileStream As New FileStream(utFil & ".ny", FileMode.Create)
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0
                        Do
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)
                            Console.Write(".")
                        Loop Until read = 0
                        responseStream.Close()
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                    responseStream.Close()
                End Using
            End Using
            File.WriteAllBytes(utFil, File.ReadAllBytes(utFil & ".ny"))
            File.Delete(utFil & ".ny")
            MessageBox.Show("Uppdateringen utfört!")
        End If
    End Sub

    ''' <summary>
    ''' Starts the MED program from the application folder. MEDLEMSB is hidden by MenyF_Load when
    ''' MEDFinns is not "Ja".
    ''' </summary>
    Private Sub MEDLEMSB_Click(sender As Object, e As EventArgs) Handles MEDLEMSB.Click
        Process.Start(sokvag & "VMedlemsreg.exe")
    End Sub

    Private Sub InstPDFB_Click(sender As Object, e As EventArgs)
        Process.Start(sokvag & "ExpertPDF.exe")
    End Sub

    Private Sub MenyF_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
    End Sub
End Class
