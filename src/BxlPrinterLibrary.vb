Namespace SolbeVio
''' <summary>
''' Imports the 32-bit native printer library. Each member calls the entry point of its own name
''' without the _x86 suffix, with the arguments PrinterWrapper passes. Strings go as ANSI, but those
''' of the W members, which go as UTF-16.
''' </summary>
Public Class BxlPrinterLibrary

    ''' <summary>
    ''' Three comments cover example/Program.vb.
    ''' </summary>
    Private Const DllName As String = "BXLLIB_x86.dll"

    ''' <summary>
    ''' No CharSet is given, so the name is marshaled as an ANSI string and the Boolean result is
    ''' read as a 4-byte Win32 BOOL. The tests expect False for an empty name and for a name not in
    ''' the installed list.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="ConnectPrinter")>
    Public Shared Function ConnectPrinter_x86(ByVal szPrinterName As String) As Boolean
    End Function

    ''' <summary>
    ''' The tests expect False when no printer is connected, and also for a second call after a
    ''' successful disconnect.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="DisconnectPrinter")>
    Public Shared Function DisconnectPrinter_x86() As Boolean
    End Function

    ''' <summary>
    ''' The tests expect False when no printer is connected. The example program places its drawing
    ''' calls after this and closes the label with EndLabel.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="StartLabel")>
    Public Shared Function StartLabel_x86() As Boolean
    End Function

    ''' <summary>
    ''' Declared as Sub, so nothing comes back and the caller cannot see a failure.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="EndLabel")>
    Public Shared Sub EndLabel_x86()
    End Sub

    ''' <summary>
    ''' The StringBuilder is passed as a writable buffer whose capacity limits the text the library
    ''' may write. The Integer result is the printer count, for example 2 alongside "Label1,Office
    ''' Printer" in the tests.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="GetSELTETEC_PrinterList")>
    Public Shared Function GetSELTETEC_PrinterList_x86(ByVal strInstalledPrinter As Text.StringBuilder) As Integer
    End Function

    ''' <summary>
    ''' The Boolean only reports success; the version text arrives in the buffer. The tests read a
    ''' different text from each library and use it to tell which one PrinterWrapper chose.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="GetDllVersion")>
    Public Shared Function GetDllVersion_x86(ByVal strDllVersion As Text.StringBuilder) As Boolean
    End Function

    ''' <summary>
    ''' A plain Integer result: the tests read 0 before any connection and the configured 300
    ''' afterwards.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="GetPrinterResolution")>
    Public Shared Function GetPrinterResolution_x86() As Integer
    End Function

    ''' <summary>
    ''' Boolean parameters such as bHRI are marshaled as 4-byte BOOLs, and the tests see them
    ''' recorded as 1 or 0.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="Print1DBarcode")>
    Public Shared Function Print1DBarcode_x86(ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nBarcodeType As Integer, ByVal nNarrowBarWidth As Integer, ByVal nWideBarWidth As Integer, ByVal nBarcodeHeight As Integer, ByVal nRotation As Integer, ByVal bHRI As Boolean, ByVal pData As String) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="PrintDeviceFont")>
    Public Shared Function PrintDeviceFont_x86(ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nFontName As Integer, ByVal nHorizontalMulti As Integer, ByVal nVerticalMulti As Integer, ByVal nRotation As Integer, ByVal bBold As Boolean, ByVal szText As String) As Boolean
    End Function

    ''' <summary>
    ''' Takes the same arguments as PrintDeviceFont with nCodePage added last. CharSet.Unicode sends
    ''' szText as UTF-16, so text the system ANSI code page cannot hold still reaches the library
    ''' intact.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintDeviceFontW", CharSet:=CharSet.Unicode)>
    Public Shared Function PrintDeviceFontW_x86(ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nFontName As Integer, ByVal nHorizontalMulti As Integer, ByVal nVerticalMulti As Integer, ByVal nRotation As Integer, ByVal bBold As Boolean, ByVal szText As String, ByVal nCodePage As Integer) As Boolean
    End Function

    ''' <summary>
    ''' bAutoCut is declared Integer, not Boolean, so any number the caller passes goes through
    ''' unchanged; the tests pass 4 and read 4 back.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="SetConfigOfPrinter")>
    Public Shared Function SetConfigOfPrinter_x86(ByVal nSpeed As Integer, ByVal nDensity As Integer, ByVal nOrientation As Integer, ByVal bAutoCut As Integer, ByVal nCuttingPeriod As Integer, ByVal bBackFeeding As Boolean) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="Prints")>
    Public Shared Function Prints_x86(ByVal nLabelSet As Integer, ByVal nCopiesOfEachLabel As Integer) As Boolean
    End Function

    ''' <summary>
    ''' The seven integers are matched by position, not by name, so the order shown must match the
    ''' native export.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="SetPaper")>
    Public Shared Function SetPaper_x86(ByVal nHorizontalMagin As Integer, ByVal nVerticalMargin As Integer, ByVal nPaperWidth As Integer, ByVal nPaperLength As Integer, ByVal nMediaType As Integer, ByVal nOffSet As Integer, ByVal nGapLengthORThicknessOfBlackLine As Integer) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="ClearBuffer")>
    Public Shared Function ClearBuffer_x86() As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="PrintBlock")>
    Public Shared Function PrintBlock_x86(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal nHorizontalEndPos As Integer, ByVal nVerticalEndPos As Integer, ByVal nOption As Integer, ByVal nThickness As Integer) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="PrintCircle")>
    Public Shared Function PrintCircle_x86(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal nDiameter As Integer, ByVal nMulti As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Returns Integer rather than Boolean, and the tests expect 1 per call. bAddCrLf decides
    ''' whether CR LF follows the data: "SIZE 4,2" with True, then "CLS" with False, arrive as "SIZE
    ''' 4,2", CR LF, "CLS".
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintDirect")>
    Public Shared Function PrintDirect_x86(ByVal pDirectData As String, ByVal bAddCrLf As Boolean) As Integer
    End Function

    ''' <summary>
    ''' nDataLength limits how much of the string is written: "PRINT 1,1XYZ" with 9 sends only
    ''' "PRINT 1,1".
    ''' </summary>
    <DllImport(DllName, EntryPoint:="WriteBuffer")>
    Public Shared Function WriteBuffer_x86(ByVal pDirectData As String, ByVal nDataLength As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Both the font name and the text go as ANSI. The tests give it only ASCII values such as
    ''' "Arial" and send names like "Ärial" to the W members instead.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintTrueFont")>
    Public Shared Function PrintTrueFont_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' CharSet.Unicode applies to every string parameter, so strFontName goes as UTF-16 as well as
    ''' strText.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintTrueFontW", CharSet:=CharSet.Unicode)>
    Public Shared Function PrintTrueFontW_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="PrintTrueFontLib")>
    Public Shared Function PrintTrueFontLib_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="PrintTrueFontLibW", CharSet:=CharSet.Unicode)>
    Public Shared Function PrintTrueFontLibW_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Takes the arguments of PrintTrueFontLib, with nPrintWidth and nAlignment inserted before
    ''' bDataCompression. A caller written for PrintTrueFontLib's order would shift every value
    ''' after strText.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintTrueFontLibWithAlign")>
    Public Shared Function PrintTrueFontLibWithAlign_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal nPrintWidth As Integer, ByVal nAlignment As Integer, ByVal bDataCompression As Boolean) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="PrintTrueFontLibWithAlignW", CharSet:=CharSet.Unicode)>
    Public Shared Function PrintTrueFontLibWithAlignW_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal nPrintWidth As Integer, ByVal nAlignment As Integer, ByVal bDataCompression As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Besides pData, three more parameters are strings (strFontSelection, strRightSideCharSpacing,
    ''' strTextAlignment), and all four are marshaled as ANSI.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintVectorFont")>
    Public Shared Function PrintVectorFont_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontSelection As String, ByVal nFontWidth As Integer, ByVal nFontHeight As Integer, ByVal strRightSideCharSpacing As String, ByVal bBold As Boolean, ByVal bReversePrinting As Boolean, ByVal bTextStyle As Boolean, ByVal nRotation As Integer, ByVal strTextAlignment As String, ByVal nTextDirection As Integer, ByVal pData As String) As Boolean
    End Function

    ''' <summary>
    ''' All four strings go as UTF-16 here, and nCodePage is the only extra argument, placed after
    ''' pData.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintVectorFontW", CharSet:=CharSet.Unicode)>
    Public Shared Function PrintVectorFontW_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontSelection As String, ByVal nFontWidth As Integer, ByVal nFontHeight As Integer, ByVal strRightSideCharSpacing As String, ByVal bBold As Boolean, ByVal bReversePrinting As Boolean, ByVal bTextStyle As Boolean, ByVal nRotation As Integer, ByVal strTextAlignment As String, ByVal nTextDirection As Integer, ByVal pData As String, ByVal nCodePage As Integer) As Boolean
    End Function

    <DllImport(DllName, EntryPoint:="PrintQRCode")>
    Public Shared Function PrintQRCode_x86(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal nModel As Integer, ByVal nECCLevel As Integer, ByVal nSize As Integer, ByVal nRotation As Integer, ByVal pData As String) As Boolean
    End Function

    ''' <summary>
    ''' Takes a file path rather than image data, and the tests expect False for a path that does
    ''' not exist.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintImageLib")>
    Public Shared Function PrintImageLib_x86(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal pBitmapFilename As String, ByVal nDither As Integer, ByVal bDataCompression As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Only the path changes encoding; the tests pass the non-ASCII name lögo.bmp through this
    ''' member.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintImageLibW", CharSet:=CharSet.Unicode)>
    Public Shared Function PrintImageLibW_x86(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal pBitmapFilename As String, ByVal nDither As Integer, ByVal bDataCompression As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' nNewWidth and nNewHeight come before the path, so the argument order differs from
    ''' PrintImageLib.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="PrintImageLibWithSize")>
    Public Shared Function PrintImageLibWithSize_x86(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal nNewWidth As Integer, ByVal nNewHeight As Integer, ByVal pBitmapFilename As String, ByVal nDither As Integer, ByVal bDataCompression As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' The setting stays with the library between calls, so the tests switch it off again in
    ''' cleanup.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="SetShowMsgBox")>
    Public Shared Function SetShowMsgBox_x86(ByVal bShowMsgBox As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' While logging is on, the tests find a log file for this library listing each call in order,
    ''' up to DEBUGLOG_OFF.
    ''' </summary>
    <DllImport(DllName, EntryPoint:="DEBUGLOG_ON")>
    Public Shared Sub DEBUGLOG_ON_x86()
    End Sub

    <DllImport(DllName, EntryPoint:="DEBUGLOG_OFF")>
    Public Shared Sub DEBUGLOG_OFF_x86()
    End Sub
End Class
End Namespace
