' Replaces the Windows logon UI library with one of three embedded variants and can put the saved
' original back. On load, the system library is backed up into a folder under the Windows
' directory, but only while no marker file exists. Each position button writes its variant next to
' the program, writes a batch script that swaps the system copy, writes the marker and then runs
' the script. Restore copies the backup over the system copy, but only if the marker exists.
Imports System.Text
Imports System.IO

Public Class BrandingPos

    Private Sub BrandingPos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If Not Directory.Exists(Form1.TxtWindowsDir.Text + "\Logper 3.0\Authui BPB") Then
                Directory.CreateDirectory(Form1.TxtWindowsDir.Text + "\Logper 3.0\Authui BPB")
            End If
            ' The marker blocks this step, so later loads cannot overwrite the backup with an
            ' already swapped library.
            If Not File.Exists(Form1.TxtWindowsDir.Text + "\Logper_authuipos.file") Then
                File.Copy(Form1.TxtWindowsDir.Text + "\System32\authui.dll", Form1.TxtWindowsDir.Text + "\Logper 3.0\Authui BPB\authui.dll", True)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' All three paths here are relative, so the variant file, the script and the launch
            ' all resolve against the current working directory.
            My.Computer.FileSystem.WriteAllBytes("authui.dll", My.Resources.authui_branding_top, False)

            writescrpt()
            writemarker()

            ' Process.Start does not wait for the script, so the marker is already written whether
            ' or not the swap succeeds.
            Process.Start("Script.bat")

        Catch Expt As Exception
            MessageBox.Show("Failed to change the Windows 7 logon branding position!" + Expt.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Only the script is removed here; a variant file or marker written before the failure
            ' stays in place.
            If File.Exists("Script.bat") Then
                Kill("Script.bat")
            End If

        End Try

    End Sub

    ''' <summary>
    ''' The script takes ownership of the system library and grants administrators full control, so
    ''' the following del can remove it. The final del %0 makes the script delete itself. The
    ''' StreamWriter overwrites any earlier Script.bat.
    ''' </summary>
    Private Sub writescrpt()
        Dim SbScript As StringBuilder = New StringBuilder

        SbScript.AppendLine("@echo off")
        SbScript.AppendLine("takeown /f %windir%\System32\authui.dll && icacls %windir%\System32\authui.dll /grant administrators:F")
        SbScript.AppendLine("del %windir%\System32\authui.dll")
        SbScript.AppendLine("Copy %currentdir%authui.dll %windir%\System32\authui.dll")
        SbScript.AppendLine("del %currentdir%authui.dll")
        SbScript.AppendLine("del %0")

        Using oSwtr As StreamWriter = New StreamWriter("Script.bat")
            oSwtr.Write(SbScript.ToString)
        End Using

    End Sub

    ''' <summary>
    ''' Only the existence of this file is checked, by the load and restore steps; its TRUE contents
    ''' are never read.
    ''' </summary>
    Private Sub writemarker()

        Dim strWrite As StringBuilder = New StringBuilder

        strWrite.AppendLine("TRUE")
        Using oSwtr As StreamWriter = New StreamWriter(Form1.TxtWindowsDir.Text + "\Logper_authuipos.file")
            oSwtr.Write(strWrite.ToString)
        End Using
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        restore()
    End Sub

    Private Sub restore()
        Try

            If Not File.Exists(Form1.TxtWindowsDir.Text + "\Logper_authuipos.file") Then
                MsgBox("Could not restore the Windows branding position for a moment! Please change the position first!", MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

            If File.Exists(Form1.TxtWindowsDir.Text + "\Logper_authuipos.file") Then
                ' This overwrites the system library with the backup made on load.
                File.Copy(Form1.TxtWindowsDir.Text + "\Logper 3.0\Authui BPB\authui.dll", Form1.TxtWindowsDir.Text + "\System32\authui.dll", True)
                MessageBox.Show("The logon branding is successfully restored", "Restored", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As Exception
            MsgBox("Failed to restore default Windows branding position!" + ex.Message, MsgBoxStyle.Critical, "Failed!")

        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' This uses the same sequence as Button1, with the left variant.
            My.Computer.FileSystem.WriteAllBytes("authui.dll", My.Resources.authui_branding_left, False)
            writescrpt()
            writemarker()

            Process.Start("Script.bat")

        Catch Expt As Exception
            MessageBox.Show("Failed to change the Windows 7 logon branding position!" + Expt.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If File.Exists("Script.bat") Then
                Kill("Script.bat")
            End If

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' This uses the same sequence as Button1, with the right variant.
            My.Computer.FileSystem.WriteAllBytes("authui.dll", My.Resources.authui_branding_right, False)
            writescrpt()
            writemarker()

            Process.Start("Script.bat")

        Catch Expt As Exception
            MessageBox.Show("Failed to change the Windows 7 logon branding position!" + Expt.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If File.Exists("Script.bat") Then
                Kill("Script.bat")
            End If

        End Try
    End Sub

    
End Class
