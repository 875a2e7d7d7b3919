Imports System.IO
Imports Universal_Camset

''' <summary>
''' The Help menu: the help file and the update page, handed to the desktop's opener (xdg-open),
''' and the About and Contact page.
''' </summary>
Public Class HelpTests

    ''' <summary>
    ''' The program looks for its help file in the folder it was started from.
    ''' </summary>
    <Fact>
    Public Sub HelpHandsTheHelpFileToTheViewer()
        Dim Opened As String = OpenedBy(Sub() Forms.Camset.UniversalCamsetHelpToolStripMenuItem.PerformClick())

        Assert.Equal(Path.Combine(Environment.CurrentDirectory, "Camset Help.chm"), Opened)
        Assert.True(File.Exists(Opened), "No help file at " & Opened)
        ' A compiled HTML help file begins with "ITSF".
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Opened), 0, 4))
    End Sub

    <Fact>
    Public Sub CheckForUpdatesHandsItsPageToTheBrowser()
        Dim Opened As String = OpenedBy(Sub() Forms.Camset.CheckForUpdatesToolStripMenuItem.PerformClick())

        Assert.Matches("^https?://[^ ]+/camset/updates$", Opened)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsVersion()
        OnProgram(Sub()
                      Forms.Camset.AboutContactToolStripMenuItem.PerformClick()

                      Assert.Equal(CInt(Pages.AboutAndContact), Forms.Camset.CurrentForm)
                      Assert.True(Forms.AboutContact.Visible)
                      Assert.Same(Forms.Camset.CamsetActivePanel, Forms.AboutContact.Parent)
                      Assert.Equal(GetType(Camset).Assembly.GetName().Version.ToString(), Forms.AboutContact.Controls.Find("m_ctlVersionValue", True)(0).Text)
                      Forms.Camset.SwitchActiveForm(Pages.PTZ)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Runs Click on the program with a stand-in xdg-open first on the PATH, which writes what it
    ''' was given to a file, and returns that.
    ''' </summary>
    Private Shared Function OpenedBy(ByVal Click As Action) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "camset-opener-" & Guid.NewGuid().ToString("N"))
        Dim Opener As String = Path.Combine(Folder, "xdg-open")
        Dim Given As String = Path.Combine(Folder, "given")
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")

        Directory.CreateDirectory(Folder)
        File.WriteAllText(Opener, "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > """ & Given & ".part"" && mv """ & Given & ".part"" """ & Given & """" & vbLf)
        Using Mode As Process = Process.Start(New ProcessStartInfo("chmod", "+x """ & Opener & """") With {.UseShellExecute = False})
            Mode.WaitForExit()
        End Using
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & OldPath)
        Try
            OnProgram(Click)
            Dim Until As Date = Now.AddSeconds(10)
            Do Until File.Exists(Given) Or Now > Until
                Threading.Thread.Sleep(20)
            Loop
            Assert.True(File.Exists(Given), "Nothing was handed to xdg-open.")
            Return File.ReadAllText(Given)
        Finally
            Environment.SetEnvironmentVariable("PATH", OldPath)
            Directory.Delete(Folder, True)
        End Try
    End Function

End Class
