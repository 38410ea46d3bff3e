''' <summary>
''' Tests Form1's update check against a local server script that serves a version file. A newer
''' version makes the update label visible, and its link opens without any box. A version that is
''' not newer keeps it hidden. With no server, Load shows the error box and still builds the port
''' list.
''' </summary>
Public Class UpdateTests

    <Fact>
    Sub UpdateCheck_ShowsOnlyANewerVersion_AndTheLinkOpensQuietly()
        ' Builds a random temporary site with downloads/UnoRetro Helper Version.info, which the
        ' Python script serves.
        Dim site = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim versionFile = Path.Combine(Directory.CreateDirectory(Path.Combine(site, "downloads")).FullName, "UnoRetro Helper Version.info")
        File.WriteAllText(versionFile, "2.3")
        Using server = Process.Start("python3", """" & Path.Combine(Root, "stubs/update-server/server.py") & """ """ & site & """")
            Try
                ' This polls until the server accepts connections on port 443, so the form's check
                ' does not run before the server is up.
                Until(Function()
                          Try
                              Dim client As New Net.Sockets.TcpClient("127.0.0.1", 443)
                              client.Close()
                              Return True
                          Catch
                              Return False
                          End Try
                      End Function)
                Using form = StartProgram()
                    ' Version 2.3 is shown as an update, and opening the link shows no box.
                    Assert.True(form.UpdateSoftwareLabel.Visible)
                    Click(form.UpdateSoftwareLabel)
                    Assert.Empty(Boxes)
                End Using
                ' With 2.2 the check finds no newer version, so the label stays hidden.
                File.WriteAllText(versionFile, "2.2")
                Using form = StartProgram()
                    Assert.False(form.UpdateSoftwareLabel.Visible)
                    Assert.Empty(Boxes)
                End Using
            Finally
                ' Kill stops the server even when an assertion fails.
                server.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Sub UpdateCheck_WithoutTheServer_ShowsTheError_AndLoadGoesOn()
        Using form = StartProgram()
            ' With no server the check fails with a WebException shown in one box. Load still goes
            ' on to fill the port list.
            Assert.Contains("System.Net.WebException", Boxes.Single())
            Assert.False(form.UpdateSoftwareLabel.Visible)
            Assert.NotEmpty(form.COMPortSelectionBox.Items)
        End Using
    End Sub

End Class
