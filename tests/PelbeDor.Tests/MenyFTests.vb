' Drives the menu as a user does: the form shown from the MENU.txt of its program folder, its buttons clicked.
Public Class MenyFTests

    Dim sokvag As String = AppDomain.CurrentDomain.BaseDirectory
    Dim programKnappar As String() = {"OLFB", "REDB", "LonB", "RECEPTB", "MEDLEMSB"}

    Private Function VisaMeny(menu As String) As MenyF
        ' Deleting first makes each test start from only the menu it passes, and passing Nothing
        ' leaves no MENU.txt at all, which is the unreadable-file case tested below.
        File.Delete(sokvag & "MENU.txt")
        If menu IsNot Nothing Then File.WriteAllText(sokvag & "MENU.txt", menu)
        Dim meny As New MenyF()
        ' The form is shown because a control's Visible reads True only while its parent form is
        ' also visible, and Synliga depends on that.
        meny.Show()
        Return meny
    End Function

    Private Function Synliga(meny As MenyF, ParamArray namn As String()) As String()
        ' The names are looked up by key in the form's own Controls, and those that are visible
        ' are kept in the given order; the assertions compare that order exactly.
        Return namn.Where(Function(n) meny.Controls(n).Visible).ToArray()
    End Function

    ' Clicks the button and answers each message box it opens with svar; returns how many opened.
    Private Function KlickaOchSvara(knapp As Control, svar As DialogResult) As Integer
        Dim besvarade As New List(Of Form)
        ' Ticks of this timer run on the UI thread while a message box's modal loop is pumping.
        ' Setting DialogResult closes that box. The besvarade list makes each box count once, even
        ' if it is still open at the next tick.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each fonster As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not TypeOf fonster Is MenyF AndAlso Not besvarade.Contains(fonster) Then
                                           besvarade.Add(fonster)
                                           fonster.DialogResult = svar
                                       End If
                                   Next
                               End Sub
        timer.Start()
        CType(knapp, Button).PerformClick()
        timer.Stop()
        Return besvarade.Count
    End Function

    <Fact>
    Public Sub ShowsTheButtonsOfTheListedProgramsOnly()
        Using meny = VisaMeny("OLF" & vbCrLf & "LON" & vbCrLf)
            Assert.Equal({"OLFB", "LonB"}, Synliga(meny, programKnappar))
        End Using

        Dim konsol As New StringWriter()
        ' Console output is captured so the test can check the message the menu writes when
        ' MENU.txt is missing.
        Console.SetOut(konsol)
        Using meny = VisaMeny(Nothing)
            Assert.Empty(Synliga(meny, programKnappar))
        End Using
        Assert.Contains("The file could not be read:", konsol.ToString())
    End Sub

    <Fact>
    Public Sub UpdateModeShowsTheUpdateButtonsOfTheListedProgramsOnly()
        Using meny = VisaMeny("RED" & vbCrLf & "MED" & vbCrLf)
            Dim uppdatering = CType(meny.Controls("UppdatCB"), CheckBox)
            Dim uppdateraKnappar = {"Label1", "VOLFUP", "DradariaREDnetUP", "Lonuppdb", "DradariaRECEPTB", "VmedlemsregB"}
            ' Checking the box shows the update buttons of the listed programs, here RED and MED,
            ' along with Label1. Unchecking it hides them all again.
            uppdatering.Checked = True
            Assert.Equal({"Label1", "DradariaREDnetUP", "VmedlemsregB"}, Synliga(meny, uppdateraKnappar))
            uppdatering.Checked = False
            Assert.Empty(Synliga(meny, uppdateraKnappar))
        End Using
    End Sub

    <Fact>
    Public Sub AProgramButtonStartsThatProgramFromTheProgramFolder()
        Dim program = sokvag & "DradariaOLFnet.exe"
        File.Delete(program & ".ran")
        ' When run, the executable written here creates a file named after itself plus ".ran".
        ' That file is the only sign the wait loop below looks for.
        File.WriteAllText(program, "#!/bin/sh" & vbLf & "touch ""$0.ran""" & vbLf)
        Process.Start("chmod", "+x """ & program & """").WaitForExit()
        Using meny = VisaMeny("OLF" & vbCrLf)
            CType(meny.Controls("OLFB"), Button).PerformClick()
        End Using
        Dim vantat = 0
        ' Polls at most 101 times at 100 ms intervals, so the test gives the started process about
        ' ten seconds to run.
        Do Until File.Exists(program & ".ran") OrElse vantat > 100
            Threading.Thread.Sleep(100)
            vantat += 1
        Loop
        Assert.True(File.Exists(program & ".ran"))
    End Sub

    <Fact>
    Public Sub UpdateDownloadsTheServedProgramOnOkOnly()
        ' The served file sits under downloads in the folder named by PELBEDOR_FTP_ROOT.
        Dim serverad = Path.Combine(Environment.GetEnvironmentVariable("PELBEDOR_FTP_ROOT"), "downloads", "DradariaOLFnet.exe")
        Dim nyBygge(5000) As Byte
        Call New Random().NextBytes(nyBygge)
        File.WriteAllBytes(serverad, nyBygge)
        Dim utFil = Path.Combine(sokvag, "DradariaOLFnet.exe")
        File.Delete(utFil)
        Using meny = VisaMeny("OLF" & vbCrLf)
            CType(meny.Controls("UppdatCB"), CheckBox).Checked = True
            ' Cancel on the first box stops the update after one box and downloads nothing. OK
            ' goes on to a second box, and the file then matches the served bytes.
            Assert.Equal(1, KlickaOchSvara(meny.Controls("VOLFUP"), DialogResult.Cancel))
            Assert.False(File.Exists(utFil))
            Assert.Equal(2, KlickaOchSvara(meny.Controls("VOLFUP"), DialogResult.OK))
            Assert.Equal(nyBygge, File.ReadAllBytes(utFil))

            ' The server stops in the middle of the next build: the installed program stays whole.
            Using nasta As New FileStream(serverad, FileMode.Create)
                ' The served file is made 1 << 30 bytes, 1,073,741,824, so the download is still
                ' running when the server is killed.
                nasta.SetLength(1L << 30)
            End Using
            Dim filer = Directory.GetFiles(sokvag).Length
            Dim avbrott As New Threading.Thread(Sub()
                                                     ' Waits until the download shows itself, either as a
                                                     ' new file in the program folder or as a change in
                                                     ' the installed file's length.
                                                     Do While Directory.GetFiles(sokvag).Length = filer AndAlso New FileInfo(utFil).Length = nyBygge.Length
                                                         Threading.Thread.Sleep(1)
                                                     Loop
                                                     Process.GetProcessById(CInt(Environment.GetEnvironmentVariable("PELBEDOR_FTP_PID"))).Kill()
                                                 End Sub) With {.IsBackground = True}
            avbrott.Start()
            Assert.Throws(Of Net.WebException)(Sub() KlickaOchSvara(meny.Controls("VOLFUP"), DialogResult.OK))
            Assert.Equal(nyBygge, File.ReadAllBytes(utFil))
        End Using
    End Sub

    <Fact>
    Public Sub AvslutaClosesTheMenu()
        Dim meny = VisaMeny("OLF" & vbCrLf)
        ' Button1 is the Avsluta button, and clicking it must dispose the form.
        CType(meny.Controls("Button1"), Button).PerformClick()
        Assert.True(meny.IsDisposed)
    End Sub

End Class
