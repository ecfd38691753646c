''' <summary>
''' Reads style names from standard input, skipping blank lines, and stores them in the Shared
''' Cvp210Styles field before any lookup. For each model argument it prints the header from
''' getMFFHeader twice: as hex, and as text where bytes 32–126 show as their character and all
''' others as a dot. It then prints the model's style list, or a message when the lookup returns
''' Nothing.
''' </summary>
Module Program
    ' Usage: dotnet run --project example -- MODEL [MODEL...], style names one a line on standard input.
    Sub Main(args As String())
        Dim styles As New List(Of String)
        Dim line = Console.ReadLine()
        While line IsNot Nothing
            If line.Trim() <> "" Then styles.Add(line)
            line = Console.ReadLine()
        End While
        ModelStyleData.Cvp210Styles = styles.ToArray()

        Dim data As New ModelStyleData()
        For Each model In args
            Dim header = data.getMFFHeader(model)
            Console.WriteLine($"""{model}""")
            Console.WriteLine("  header: " & Convert.ToHexString(header))
            Console.WriteLine("  text:   " & New String(header.Select(Function(b) If(b >= 32 AndAlso b < 127, ChrW(b), "."c)).ToArray()))
            Dim list = data.getStyleNameNumber(model)
            If list Is Nothing Then
                Console.WriteLine("  no style list for this model")
            Else
                For Each style In list
                    Console.WriteLine("  style:  " & style)
                Next
            End If
        Next
    End Sub
End Module
