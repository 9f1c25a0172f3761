Imports SolbeVio

''' <summary>
''' Calls a real PrinterWrapper, which reaches the printer stand-in (stubs/) through PrinterLibX64 or
''' BxlPrinterLibrary, and reads back what the stand-in answered and wrote to the printer's file.
''' The tests share the process's environment and the stand-in's state, so they run one at a time.
''' </summary>
Public Class PrinterWrapperTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder; the "N" format
    ''' leaves the GUID without hyphens.
    ''' </summary>
    Private ReadOnly spoolFolder As String = Path.Combine(Path.GetTempPath(), "bxllib-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Read when the instance is built, before any test overwrites it, so Dispose can restore the
    ''' original value.
    ''' </summary>
    Private ReadOnly processorArchitecture As String = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")

    ''' <summary>
    ''' These variables set what the libraries report: the folder where each printer's .prn file and
    ''' each library's .log file appear, the comma-separated list GetSELTETEC_PrinterList returns,
    ''' and the resolution read after connecting.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(spoolFolder)
        Environment.SetEnvironmentVariable("BXLLIB_SPOOL", spoolFolder)
        Environment.SetEnvironmentVariable("BXLLIB_PRINTERS", "Label1,Office Printer")
        Environment.SetEnvironmentVariable("BXLLIB_DPI", "300")
    End Sub

    ''' <summary>
    ''' Runs for both processors, whichever one the test used, so no connection, debug log or
    ''' message-box setting carries into the next test. Results are ignored, since disconnecting an
    ''' unconnected library returns False.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each processor In {"x86", "AMD64"}
            Dim printer As New PrinterWrapper With {.m_strProcessor = processor}
            printer.DisconnectPrinter()
            printer.DEBUGLOG_OFF()
            printer.SetShowMsgBox(False)
        Next
        ' ChoosesTheLibraryByProcessBitness changes this variable, and a later PrinterWrapper
        ' without m_strProcessor would otherwise pick its library from the changed value.
        Environment.SetEnvironmentVariable("PROCESSOR_ARCHITECTURE", processorArchitecture)
        ' Deletes recursively because the folder still holds .prn, .log and bitmap files.
        Directory.Delete(spoolFolder, True)
    End Sub

    ''' <summary>
    ''' Asserting the connection here makes a later failure point at the call under test, not at the
    ''' setup.
    ''' </summary>
    Private Function Connected(ByVal processor As String) As PrinterWrapper
        Dim printer As New PrinterWrapper With {.m_strProcessor = processor}
        Assert.True(printer.ConnectPrinter("Label1"))
        Return printer
    End Function

    ''' <summary>
    ''' Holds one line per recorded call, in call order; ConnectPrinter itself is not listed.
    ''' </summary>
    Private Function Printed() As String()
        Return File.ReadAllLines(Path.Combine(spoolFolder, "Label1.prn"))
    End Function

    ''' <summary>
    ''' Leaves 256 characters of room for the version text.
    ''' </summary>
    Private Shared Function Version(ByVal printer As PrinterWrapper) As String
        Dim text As New Text.StringBuilder(256)
        Assert.True(printer.GetDllVersion(text))
        Return text.ToString()
    End Function

    <Fact>
    Public Sub ChoosesTheLibraryByProcessBitness()
        ' With m_strProcessor unset, the choice follows PROCESSOR_ARCHITECTURE: no value gives the
        ' x64 library and "x86" the x86 one. An explicit m_strProcessor of "AMD64" wins over the
        ' variable, which is still set to "x86".
        Environment.SetEnvironmentVariable("PROCESSOR_ARCHITECTURE", Nothing)
        Assert.Equal("BXLLIB_x64 1.0", Version(New PrinterWrapper()))
        Environment.SetEnvironmentVariable("PROCESSOR_ARCHITECTURE", "x86")
        Assert.Equal("BXLLIB_x86 1.0", Version(New PrinterWrapper()))
        Assert.Equal("BXLLIB_x64 1.0", Version(New PrinterWrapper With {.m_strProcessor = "AMD64"}))

        ' The x86 library holds the connection, so after the switch to "AMD64" StartLabel goes to
        ' the unconnected x64 library and fails. The file then shows only the second, successful
        ' StartLabel.
        Dim printer = Connected("x86")
        printer.m_strProcessor = "AMD64"
        Assert.False(printer.StartLabel())
        printer.m_strProcessor = "x86"
        Assert.True(printer.StartLabel())
        Assert.Equal({"StartLabel"}, Printed())
    End Sub

    <Theory, InlineData("x86"), InlineData("AMD64")>
    Public Sub ConnectsToInstalledPrintersOnly(ByVal processor As String)
        Dim printer As New PrinterWrapper With {.m_strProcessor = processor}
        ' Both a name missing from BXLLIB_PRINTERS and an empty name are refused, and
        ' disconnecting succeeds only once per connection. Connecting creates a .prn file named
        ' after the printer even though nothing is printed.
        Assert.False(printer.ConnectPrinter("Label2"))
        Assert.False(printer.ConnectPrinter(""))
        Assert.False(printer.DisconnectPrinter())
        Assert.True(printer.ConnectPrinter("Office Printer"))
        Assert.True(printer.DisconnectPrinter())
        Assert.False(printer.DisconnectPrinter())
        Assert.True(File.Exists(Path.Combine(spoolFolder, "Office Printer.prn")))
    End Sub

    <Theory, InlineData("x86", "BXLLIB_x86 1.0"), InlineData("AMD64", "BXLLIB_x64 1.0")>
    Public Sub ReadsPrintersVersionAndResolution(ByVal processor As String, ByVal expectedVersion As String)
        Dim printer As New PrinterWrapper With {.m_strProcessor = processor}
        Dim printers As New Text.StringBuilder(1024)
        Assert.Equal(2, printer.GetSELTETEC_PrinterList(printers))
        Assert.Equal("Label1,Office Printer", printers.ToString())
        Assert.Equal(expectedVersion, Version(printer))
        ' Reads 0 before connecting and 300 after, the value set in BXLLIB_DPI.
        Assert.Equal(0, printer.GetPrinterResolution())
        Assert.True(printer.ConnectPrinter("Label1"))
        Assert.Equal(300, printer.GetPrinterResolution())
    End Sub

    <Theory, InlineData("x86"), InlineData("AMD64")>
    Public Sub SetsUpAndPrintsALabel(ByVal processor As String)
        Dim printer = Connected(processor)
        Assert.True(printer.SetPaper(1, 2, 3, 4, 5, 6, 7))
        Assert.True(printer.SetConfigOfPrinter(1, 2, 3, 4, 5, True))
        Assert.True(printer.StartLabel())
        printer.EndLabel()
        Assert.True(printer.Prints(2, 3))
        Assert.True(printer.ClearBuffer())
        ' Each record is the entry point name and its arguments joined by commas, with True
        ' written as 1. For example, SetConfigOfPrinter(1, 2, 3, 4, 5, True) becomes
        ' "SetConfigOfPrinter 1,2,3,4,5,1".
        Assert.Equal({"SetPaper 1,2,3,4,5,6,7", "SetConfigOfPrinter 1,2,3,4,5,1", "StartLabel", "EndLabel", "Prints 2,3", "ClearBuffer"}, Printed())
    End Sub

    <Theory, InlineData("x86"), InlineData("AMD64")>
    Public Sub PrintsTextInEveryFont(ByVal processor As String)
        Dim printer = Connected(processor)
        ' This non-ASCII text goes only through the W members, and the exact comparison below
        ' requires their UTF-16 strings to come back unchanged; the ANSI members get ASCII text
        ' only.
        Const wide As String = "Grüße ✓ 日本"
        Assert.True(printer.PrintDeviceFont(1, 2, 3, 4, 5, 6, True, "device"))
        Assert.True(printer.PrintDeviceFontW(1, 2, 3, 4, 5, 6, False, wide, 65001))
        Assert.True(printer.PrintTrueFont(1, 2, "Arial", 3, 4, True, False, True, "true", False))
        Assert.True(printer.PrintTrueFontW(1, 2, "Ärial", 3, 4, False, True, False, wide, True))
        Assert.True(printer.PrintTrueFontLib(1, 2, "Arial", 3, 4, True, False, True, "lib", False))
        Assert.True(printer.PrintTrueFontLibW(1, 2, "Ärial", 3, 4, False, True, False, wide, True))
        Assert.True(printer.PrintTrueFontLibWithAlign(1, 2, "Arial", 3, 4, True, False, True, "align", 5, 6, False))
        Assert.True(printer.PrintTrueFontLibWithAlignW(1, 2, "Ärial", 3, 4, False, True, False, wide, 5, 6, True))
        Assert.True(printer.PrintVectorFont(1, 2, "U", 3, 4, "+5", True, False, True, 6, "L", 7, "vector"))
        Assert.True(printer.PrintVectorFontW(1, 2, "K", 3, 4, "-5", False, True, False, 6, "C", 7, wide, 949))
        Assert.Equal({
            "PrintDeviceFont 1,2,3,4,5,6,1,device",
            "PrintDeviceFontW 1,2,3,4,5,6,0," & wide & ",65001",
            "PrintTrueFont 1,2,Arial,3,4,1,0,1,true,0",
            "PrintTrueFontW 1,2,Ärial,3,4,0,1,0," & wide & ",1",
            "PrintTrueFontLib 1,2,Arial,3,4,1,0,1,lib,0",
            "PrintTrueFontLibW 1,2,Ärial,3,4,0,1,0," & wide & ",1",
            "PrintTrueFontLibWithAlign 1,2,Arial,3,4,1,0,1,align,5,6,0",
            "PrintTrueFontLibWithAlignW 1,2,Ärial,3,4,0,1,0," & wide & ",5,6,1",
            "PrintVectorFont 1,2,U,3,4,+5,1,0,1,6,L,7,vector",
            "PrintVectorFontW 1,2,K,3,4,-5,0,1,0,6,C,7," & wide & ",949"}, Printed())
    End Sub

    <Theory, InlineData("x86"), InlineData("AMD64")>
    Public Sub PrintsBarcodesAndShapes(ByVal processor As String)
        Dim printer = Connected(processor)
        Assert.True(printer.Print1DBarcode(1, 2, 3, 4, 5, 6, 7, True, "12345"))
        Assert.True(printer.PrintQRCode(1, 2, 3, 4, 5, 6, "qr data"))
        Assert.True(printer.PrintBlock(1, 2, 3, 4, 5, 6))
        Assert.True(printer.PrintCircle(1, 2, 3, 4))
        Assert.Equal({"Print1DBarcode 1,2,3,4,5,6,7,1,12345", "PrintQRCode 1,2,3,4,5,6,qr data", "PrintBlock 1,2,3,4,5,6", "PrintCircle 1,2,3,4"}, Printed())
    End Sub

    <Theory, InlineData("x86"), InlineData("AMD64")>
    Public Sub PrintsBitmapFiles(ByVal processor As String)
        Dim printer = Connected(processor)
        Dim bitmap = Path.Combine(spoolFolder, "logo.bmp")
        Dim wideBitmap = Path.Combine(spoolFolder, "lögo.bmp")
        ' Two bytes are enough for these calls to succeed. The missing file returns False and
        ' leaves no record, so four calls give three expected lines.
        File.WriteAllBytes(bitmap, {66, 77})
        File.WriteAllBytes(wideBitmap, {66, 77})
        Assert.True(printer.PrintImageLib(1, 2, bitmap, 3, True))
        Assert.True(printer.PrintImageLibW(1, 2, wideBitmap, 3, False))
        Assert.True(printer.PrintImageLibWithSize(1, 2, 3, 4, bitmap, 5, True))
        Assert.False(printer.PrintImageLib(1, 2, Path.Combine(spoolFolder, "missing.bmp"), 3, True))
        Assert.Equal({"PrintImageLib 1,2," & bitmap & ",3,1", "PrintImageLibW 1,2," & wideBitmap & ",3,0", "PrintImageLibWithSize 1,2,3,4," & bitmap & ",5,1"}, Printed())
    End Sub

    <Theory, InlineData("x86"), InlineData("AMD64")>
    Public Sub SendsRawCommands(ByVal processor As String)
        Dim printer = Connected(processor)
        ' True appends CR LF after "SIZE 4,2", and False adds nothing, so "CLS" runs straight into
        ' the WriteBuffer data. Of "PRINT 1,1XYZ" only the 9 characters "PRINT 1,1" are written;
        ' ReadAllText keeps the line breaks exact.
        Assert.Equal(1, printer.PrintDirect("SIZE 4,2", True))
        Assert.Equal(1, printer.PrintDirect("CLS", False))
        Assert.True(printer.WriteBuffer("PRINT 1,1XYZ", 9))
        Assert.Equal("SIZE 4,2" & vbCrLf & "CLSPRINT 1,1", File.ReadAllText(Path.Combine(spoolFolder, "Label1.prn")))
    End Sub

    <Theory, InlineData("x86", "BXLLIB_x86.log"), InlineData("AMD64", "BXLLIB_x64.log")>
    Public Sub SwitchesMessageBoxesAndDebugLog(ByVal processor As String, ByVal log As String)
        ' Nothing is connected, so StartLabel and ClearBuffer both fail. StartLabel is still
        ' logged because logging was on, while ClearBuffer, called after DEBUGLOG_OFF, is not.
        Dim printer As New PrinterWrapper With {.m_strProcessor = processor}
        printer.DEBUGLOG_ON()
        Assert.True(printer.SetShowMsgBox(True))
        Assert.False(printer.StartLabel())
        Assert.True(printer.SetShowMsgBox(False))
        printer.DEBUGLOG_OFF()
        Assert.False(printer.ClearBuffer())
        Assert.Equal({"DEBUGLOG_ON", "SetShowMsgBox 1", "StartLabel", "SetShowMsgBox 0", "DEBUGLOG_OFF"}, File.ReadAllLines(Path.Combine(spoolFolder, log)))
    End Sub

End Class
