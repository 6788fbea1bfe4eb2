''' <summary>
''' About dialog that its button closes; clicking either link label opens a fixed web address, first
''' through Process.Start and, if that throws, through a launcher chosen by the running OS.
''' </summary>
Public NotInheritable Class AboutMAir

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click, lblURL.Click
        Dim url As String = "https://elledor.net/"

        ' Any exception from the direct start falls into the catch, and the OS check below picks
        ' the fallback.
        Try
            ' Windows用（既定のブラウザで開く）
            Process.Start(url)
        Catch
            ' 念のため OS 別の確実な方法もフォールバック
            If System.Runtime.InteropServices.RuntimeInformation.IsOSPlatform(System.Runtime.InteropServices.OSPlatform.Windows) Then
                ' The cmd "start" command hands the address to Windows' default handler.
                Process.Start(New ProcessStartInfo("cmd", $"/c start {url}"))

            ElseIf System.Runtime.InteropServices.RuntimeInformation.IsOSPlatform(System.Runtime.InteropServices.OSPlatform.Linux) Then
                Process.Start("xdg-open", url)

            ElseIf System.Runtime.InteropServices.RuntimeInformation.IsOSPlatform(System.Runtime.InteropServices.OSPlatform.OSX) Then
                Process.Start("open", url)

            Else
                ' Reached only on platforms other than Windows, Linux or macOS.
                MessageBox.Show("https://elledor.net/に接続できません", "確認", MessageBoxButtons.YesNo)
            End If
        End Try
    End Sub

End Class
