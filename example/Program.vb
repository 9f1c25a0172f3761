''' <summary>
''' Prints one label through PrinterWrapper. Arguments: the printer's name, then the label's text.
''' </summary>
Module Program

    ''' <summary>
    ''' Returns the process exit code: 2 when fewer than two arguments are given, 1 when the
    ''' connection fails, and 0 once the label has been sent.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("Usage: Example <printer name> <text>")
            Return 2
        End If
        Dim printer As New SolbeVio.PrinterWrapper()
        ' The native calls write into these builders, so their capacities limit how much version
        ' text and printer list can come back.
        Dim version As New Text.StringBuilder(256)
        Dim printers As New Text.StringBuilder(1024)

        printer.GetDllVersion(version)
        Console.WriteLine("Library version: " & version.ToString())
        Dim count As Integer = printer.GetSELTETEC_PrinterList(printers)
        Console.WriteLine("Installed printers (" & count & "): " & printers.ToString())

        If Not printer.ConnectPrinter(args(0)) Then
            Console.Error.WriteLine("Can't connect to the printer '" & args(0) & "'.")
            Return 1
        End If
        Console.WriteLine("Resolution: " & printer.GetPrinterResolution() & " dpi")

        ' Paper and printer settings come before StartLabel, and the drawing calls sit between
        ' StartLabel and EndLabel. None of their results are checked, so a failed element does not
        ' stop the job or the disconnect.
        printer.SetPaper(0, 0, 812, 600, 0, 0, 24)
        printer.SetConfigOfPrinter(6, 14, 0, 0, 1, False)
        printer.StartLabel()
        printer.PrintDeviceFont(40, 30, 3, 1, 1, 0, False, args(1))
        printer.Print1DBarcode(40, 100, 1, 2, 6, 100, 0, True, args(1))
        printer.PrintQRCode(40, 280, 2, 2, 6, 0, args(1))
        printer.Prints(1, 1)
        printer.EndLabel()
        printer.DisconnectPrinter()
        Return 0
    End Function

End Module
