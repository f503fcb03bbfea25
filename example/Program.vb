' The library's one short example: for each command-line argument, prints the result of each of
' the eight converters of TxtChangeClass, labelled with the method's name.
Module Program

    Sub Main(ByVal args As String())
        Dim conv As New txtchangeclass.TxtChangeClass()

        For Each arg As String In args
            Console.WriteLine("StrChWide: " & conv.StrChWide(arg))
            Console.WriteLine("StrChNarrow: " & conv.StrChNarrow(arg))
            Console.WriteLine("StrChKtoH: " & conv.StrChKtoH(arg))
            Console.WriteLine("StrChHtoK: " & conv.StrChHtoK(arg))
            Console.WriteLine("StrChWideA: " & conv.StrChWideA(arg))
            Console.WriteLine("StrChNarrowA: " & conv.StrChNarrowA(arg))
            Console.WriteLine("StrChWideK: " & conv.StrChWideK(arg))
            Console.WriteLine("StrChNarrowK: " & conv.StrChNarrowK(arg))
        Next
    End Sub

End Module
