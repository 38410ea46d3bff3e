' Stand-in for DYMO's label SDK and the label printer; it is not DYMO's code. Only what Form1
' calls is here: Label.Open loads a label file, SetObjectText sets the text of the label object
' with that name, and Print writes to standard output what the printer would print.

Namespace DYMO.Label.Framework

    Public Class Label

        ' The label file is XML: a Label element holding TextObject elements, each with a Name.
        Private ReadOnly document As New XmlDocument()

        Public Shared Function Open(path As String) As Label
            Dim label As New Label()
            label.document.Load(path)
            Return label
        End Function

        Public Sub SetObjectText(objectName As String, text As String)
            For Each textObject As XmlElement In document.GetElementsByTagName("TextObject")
                If textObject.GetAttribute("Name") = objectName Then
                    textObject.InnerText = text
                    Return
                End If
            Next
            Throw New ArgumentException("No label object named " & objectName)
        End Sub

        Public Sub Print(printerName As String)
            Console.WriteLine("Printing label on " & printerName & ":")
            For Each textObject As XmlElement In document.GetElementsByTagName("TextObject")
                Console.WriteLine("  " & textObject.GetAttribute("Name") & ": " & textObject.InnerText)
            Next
        End Sub

    End Class

End Namespace
