''' <summary>
''' Tests Form1's start and the helpers reached from its labels and hotkeys. It checks the window
''' title and icon, and opening the diagram window. It checks the boxes from the flashing guide and
''' Device Manager links, and how the "a" and "A" hotkeys enable options depending on
''' Includes/MAC.label.
''' </summary>
Public Class StartTests

    <Fact>
    Sub Start_ShowsTheMainWindowWithItsIcon()
        Using form = StartProgram()
            Assert.True(form.Visible)
            Assert.Equal("BlueRetro Helper", form.Text)
            ' The icon Form1 uses is 16 pixels wide.
            Assert.Equal(16, form.Icon.Width)
        End Using
    End Sub

    <Fact>
    Sub DiagramLink_OpensTheDiagramWindow()
        Using form = StartProgram()
            Click(form.Label22)
            ' Single fails unless exactly one diagram window is open; it must be owned by the main
            ' form and show an image.
            Dim diagram = Application.OpenForms.OfType(Of Form2).Single()
            Assert.Equal("Adaptor Connection Diagram", diagram.Text)
            Assert.Same(form, diagram.Owner)
            Assert.NotNull(diagram.PictureBox1.Image)
            diagram.Close()
        End Using
    End Sub

    <Fact>
    Sub FlashingGuideAndDeviceManager_ShowTheirMessages()
        Using form = StartProgram()
            ' This waits for the box Load shows at start and clears it, so Boxes(0) and Boxes(1)
            ' come from the two clicks.
            Until(Function() Boxes.Count > 0)
            Boxes.Clear()
            Click(form.Label11)
            ' Opening Device Manager fails here, so Form1 shows this error box.
            Click(form.Label7)
            Assert.StartsWith("If using the UnoRetro Adaptor, Hold P button", Boxes(0))
            Assert.Equal("Could Not Open Device Manager To Find Port!", Boxes(1))
        End Using
    End Sub

    <Fact>
    Sub AdvancedHotkey_TogglesBulkProgram_AndPrintMacOnlyWithTheLabelFile()
        Using form = StartProgram()
            Press(form, "a"c)
            Assert.True(form.BulkProgramCheckBox.Enabled)
            Assert.True(form.PrintMACCheckBox.Enabled)
            ' Upper-case "A" disables both options again.
            Press(form, "A"c)
            Assert.False(form.BulkProgramCheckBox.Enabled)
            Assert.False(form.PrintMACCheckBox.Enabled)
        End Using
        Dim label = Path.Combine(Application.StartupPath, "Includes/MAC.label")
        ' Without MAC.label, the "a" hotkey enables only bulk programming; the Finally block
        ' restores the file.
        File.Move(label, label & ".away")
        Try
            Using form = StartProgram()
                Press(form, "a"c)
                Assert.True(form.BulkProgramCheckBox.Enabled)
                Assert.False(form.PrintMACCheckBox.Enabled)
            End Using
        Finally
            File.Move(label & ".away", label)
        End Try
    End Sub

End Class
