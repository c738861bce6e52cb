' Each test works on its own temporary folder standing in for the Windows folder, which is also the
' working folder; the tests share one class, so they don't run in parallel.
Public Class PositionTests
    Implements IDisposable

    ''' <summary>
    ''' A random folder under the temp path, so each test instance gets its own fresh Windows
    ''' folder.
    ''' </summary>
    Private ReadOnly WinDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Saved so Dispose can restore the working folder before deleting WinDir, which can't be
    ''' removed while it is the current directory.
    ''' </summary>
    Private ReadOnly OldDir As String = Environment.CurrentDirectory
    Private ReadOnly SystemDll As String = Path.Combine(WinDir, "System32", "authui.dll")
    ''' <summary>
    ''' The tests expect opening the Position window to copy the system authui.dll here.
    ''' </summary>
    Private ReadOnly Backup As String = Path.Combine(WinDir, "Logper 3.0", "Authui BPB", "authui.dll")
    ''' <summary>
    ''' Writing "TRUE" here marks a position as applied, which suppresses the backup and enables
    ''' restoring.
    ''' </summary>
    Private ReadOnly Marker As String = Path.Combine(WinDir, "Logper_authuipos.file")
    ''' <summary>
    ''' Set by the timer while a message box is open, because the click deletes Script.bat before it
    ''' returns.
    ''' </summary>
    Private Script As String

    Public Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(SystemDll))
        File.WriteAllText(SystemDll, "original")
        ' Both are set before any form is shown, so Form1_Load reads WinDir and relative names
        ' like "authui.dll" and "Script.bat" resolve inside it.
        Environment.SetEnvironmentVariable("windir", WinDir)
        Environment.CurrentDirectory = WinDir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The default form instances outlive a test, so they are disposed here and My.Forms
        ' creates fresh ones on the next access.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Environment.CurrentDirectory = OldDir
        Directory.Delete(WinDir, True)
    End Sub

    ''' <summary>
    ''' The application's default instances, the same ones Form1 reaches when it calls
    ''' BrandingPos.Show().
    ''' </summary>
    Private Shared ReadOnly Property Forms As Logon_Personalization.My.MyProject.MyForms
        Get
            Return Logon_Personalization.My.MyProject.Forms
        End Get
    End Property

    ' Opens the Position window as the main window's button does.
    Private Function OpenPosition() As Logon_Personalization.BrandingPos
        Forms.Form1.Show()
        Assert.Empty(Click(Forms.Form1.Button1))
        Return Forms.BrandingPos
    End Function

    ' Clicks a button and returns the captions of the message boxes it shows, closing each one.
    Private Function Click(button As Button) As List(Of String)
        Dim captions As New List(Of String)
        ' PerformClick blocks while a modal message box runs its own loop, so this Forms timer
        ' ticks inside that loop and closes the box.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        ' Any other open form is taken to be a message box.
                        If Not TypeOf f Is Logon_Personalization.Form1 AndAlso Not TypeOf f Is Logon_Personalization.BrandingPos Then
                            captions.Add(f.Text)
                            If File.Exists("Script.bat") Then Script = File.ReadAllText("Script.bat")
                            f.Close()
                        End If
                    Next
                End Sub
            closer.Start()
            button.PerformClick()
        End Using
        Return captions
    End Function

    <Fact>
    Public Sub MainWindowShowsWindirAndOpensPosition()
        Forms.Form1.Show()
        Assert.Equal(WinDir, Forms.Form1.TxtWindowsDir.Text)
        Assert.Empty(Click(Forms.Form1.Button1))
        Assert.True(Forms.BrandingPos.Visible)
    End Sub

    <Fact>
    Public Sub OpeningPositionBacksUpAuthuiOnlyBeforeAPositionIsApplied()
        OpenPosition().Close()
        Assert.Equal("original", File.ReadAllText(Backup))

        File.WriteAllText(Marker, "TRUE")
        File.WriteAllText(SystemDll, "variant")
        OpenPosition()
        Assert.Equal("original", File.ReadAllText(Backup))
    End Sub

    <Fact>
    Public Sub ApplyingAPositionWritesItsVariantMarkerAndScript()
        Dim position = OpenPosition()
        For Each c In {(position.Button1, "top"), (position.Button6, "left"), (position.Button2, "right")}
            ' Reset each iteration so the checks below see only this click's marker and script.
            File.Delete(Marker)
            Script = Nothing
            Assert.Equal({"Error"}, Click(c.Item1))
            Assert.Contains("at the " + c.Item2 + ".", File.ReadAllText("authui.dll"))
            Assert.True(File.Exists(Marker))
            ' The trailing empty entry comes from the newline that ends the last line.
            Assert.Equal({"@echo off",
                          "takeown /f %windir%\System32\authui.dll && icacls %windir%\System32\authui.dll /grant administrators:F",
                          "del %windir%\System32\authui.dll",
                          "Copy %currentdir%authui.dll %windir%\System32\authui.dll",
                          "del %currentdir%authui.dll",
                          "del %0", ""}, Script.Split({Environment.NewLine}, StringSplitOptions.None))
            Assert.False(File.Exists("Script.bat"))
        Next
    End Sub

    <Fact>
    Public Sub NormalPositionRestoresTheBackupOnlyAfterAPositionWasApplied()
        Dim position = OpenPosition()
        File.WriteAllText(SystemDll, "variant")
        ' Without the marker, Button3 shows one message box and leaves the system file unchanged.
        Assert.Equal(1, Click(position.Button3).Count)
        Assert.Equal("variant", File.ReadAllText(SystemDll))

        File.WriteAllText(Marker, "TRUE")
        Assert.Equal({"Restored"}, Click(position.Button3))
        Assert.Equal("original", File.ReadAllText(SystemDll))

        ' With the backup gone, restoring reports "Failed!".
        File.Delete(Backup)
        Assert.Equal({"Failed!"}, Click(position.Button3))
    End Sub

End Class
