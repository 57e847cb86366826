''' <summary>
''' Starts programs from fixed install paths through buttons, opening a download page in the default
''' browser when a start fails. Four checkboxes choose which of those programs start automatically
''' when the form loads. Each checkbox's CheckedChanged handler copies its state into a matching
''' user setting (gtaiv, eflc, playclaw, steam), and Form1_Load reads those settings back into the
''' checkboxes before launching the ticked ones. Button5_Click saves the settings and then ends the
''' process.
''' </summary>
Public Class Form1

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' End stops the process at once without a normal shutdown, so Save has to run first or the
        ' ticked choices would not be written.
        My.Settings.Save()
        End
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            ' Process.Start throws when nothing can be started at this fixed path; the catch
            ' treats any such exception as not installed and opens a download page.
            Process.Start("C:\Program Files (x86)\PlayClaw4\PlayClaw4.exe")
        Catch ex As Exception
            MsgBox("Error - We have detected that Playclaw is not installed on this computer, Please download it to record gameplay!", MsgBoxStyle.Exclamation, "Error")
            Process.Start("http://www.playclaw.com")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' Same pattern as the other launch buttons: a failed start of any kind is reported as
            ' a missing install.
            Process.Start("C:\Program Files (x86)\Steam\steam.exe")
        Catch ex As Exception
            MsgBox("Error - We have detected that Steam is not installed on this computer, Please download it to play games!", MsgBoxStyle.Exclamation, "Error")
            Process.Start("http://www.store.steampowered.com")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Process.Start("C:\Program Files (x86)\Steam\steamapps\common\Grand Theft Auto IV\GTAIV\LaunchGTAIV.exe")
        Catch ex As Exception
            MsgBox("Error - We have detected that GTA IV is not installed on this computer, Please download it to play!", MsgBoxStyle.Exclamation, "Error")
            Process.Start("http://store.steampowered.com/app/12210/")
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Process.Start("C:\Program Files (x86)\Steam\steamapps\common\Grand Theft Auto IV Episodes from Liberty City\EFLC\LaunchEFLC.exe")
        Catch ex As Exception
            MsgBox("Error - We have detected that EFLC is not installed on this computer, Please download it to play!", MsgBoxStyle.Exclamation, "Error")
            Process.Start("http://store.steampowered.com/app/12220/?snr=1_7_suggest__13")
        End Try
    End Sub

    Dim setting As New My.MySettings

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Showing the form first makes the window visible before the music and any auto-launched
        ' programs start.
        Me.Show()
        ' BackgroundLoop plays asynchronously and repeats until stopped, so loading carries on at
        ' once.
        My.Computer.Audio.Play(My.Resources.gta_4_theme_song, AudioPlayMode.BackgroundLoop)
        ' Assigning Checked raises CheckedChanged when the value differs, and that handler writes
        ' the same value back to the setting, so the round trip changes nothing.
        CheckBox1.Checked = My.Settings.gtaiv
        CheckBox2.Checked = My.Settings.eflc
        CheckBox4.Checked = My.Settings.steam
        CheckBox3.Checked = My.Settings.playclaw
        ' Each launch has its own Try so one failed start does not stop the rest; failures here
        ' are silent, unlike the buttons.
        Try
            If CheckBox1.Checked = True Then
                Process.Start("C:\Program Files (x86)\Steam\steamapps\common\Grand Theft Auto IV\GTAIV\LaunchGTAIV.exe")
            End If
        Catch ex As Exception

        End Try

        Try
            If CheckBox2.Checked = True Then
                Process.Start("C:\Program Files (x86)\Steam\steamapps\common\Grand Theft Auto IV Episodes from Liberty City\EFLC\LaunchEFLC.exe")
            End If
        Catch ex As Exception

        End Try

        Try
            If CheckBox3.Checked = True Then
                Process.Start("C:\Program Files (x86)\PlayClaw4\PlayClaw4.exe")
            End If
        Catch ex As Exception

        End Try

        Try
            If CheckBox4.Checked = True Then
                Process.Start("C:\Program Files (x86)\Steam\steam.exe")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' CheckState converts to the Boolean setting: Unchecked (0) gives False and Checked (1)
        ' gives True.
        My.Settings.gtaiv = CheckBox1.CheckState
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        My.Settings.eflc = CheckBox2.CheckState
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        ' CheckBox4 pairs with steam and CheckBox3 with playclaw; Form1_Load uses the same pairing
        ' and must stay matched.
        My.Settings.steam = CheckBox4.CheckState
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        My.Settings.playclaw = CheckBox3.CheckState
    End Sub
End Class
