' Routes each label-printer operation to one of two native library classes, PrinterLibX64 or
' BxlPrinterLibrary, based on the bitness the current process reports. Every public method first
' calls IsWow64. It then forwards its arguments unchanged and in order to the matching _x64 or
' _x86 entry, and returns that entry's result as is. The only shared state is m_strProcessor,
' which IsWow64 fills from the PROCESSOR_ARCHITECTURE environment variable on first use and then
' reuses, so later calls on the same instance reach the same library. No validation, conversion or
' error handling happens here, and any call sequence the printer needs is left to the caller.
Namespace SolbeVio
''' <summary>
''' Each instance keeps its own m_strProcessor cache, so two wrappers in one process decide the
''' architecture separately, though reading the same variable they would normally agree.
''' </summary>
Public Class PrinterWrapper

#Region "Variables"
    ''' <summary>
    ''' Cached architecture string, where Nothing means not read yet. Because the field is Public, a
    ''' caller can assign it before the first call to force a branch: setting "x86" makes every
    ''' method call BxlPrinterLibrary, and any other text makes them call PrinterLibX64.
    ''' </summary>
    Public m_strProcessor As String = Nothing
#End Region

#Region "Functions for SELTETEC Dll"

    ''' <summary>
    ''' Returns False only when the cached text equals "x86", and True otherwise. Windows presents
    ''' PROCESSOR_ARCHITECTURE per process, so a 32-bit process on 64-bit Windows reads "x86" and
    ''' gets False, while a 64-bit process reads, for example, "AMD64" and gets True. Any other
    ''' value, such as "ARM64", also selects the x64 library.
    ''' </summary>
    Public Function IsWow64() As Boolean
        ' The environment is read only while the field is still Nothing. If the variable is
        ' absent, GetEnvironmentVariable returns Nothing, the field stays Nothing and the lookup
        ' repeats on every call.
        If m_strProcessor Is Nothing Then
            m_strProcessor = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
        End If

        'Determine the OS platform.
        If m_strProcessor = "x86" Then
            ' Only the exact text "x86" reaches this line. The value is not trimmed first, so "x86
            ' " with a trailing space would take the x64 branch.
            Return False
        Else
            ' Reached for every other value, including Nothing. VB compares a Nothing string as if
            ' it were empty, so a missing variable selects the x64 library.
            Return True
        End If
    End Function

    ''' <summary>
    ''' Passes szPrinterName to the chosen library and returns its Boolean, with no null or empty
    ''' check. Trace: in a 64-bit process IsWow64 returns True and PrinterLibX64.ConnectPrinter_x64
    ''' runs; in a 32-bit process it returns False and BxlPrinterLibrary.ConnectPrinter_x86 runs.
    ''' </summary>
    Public Function ConnectPrinter(ByVal szPrinterName As String) As Boolean
        ' The two Case arms cover both Boolean values, so exactly one library call runs and its
        ' value is returned; every method below follows this same pattern.
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.ConnectPrinter_x64(szPrinterName)
            Case False
                Return BxlPrinterLibrary.ConnectPrinter_x86(szPrinterName)
        End Select
    End Function

    ''' <summary>
    ''' Uses the same cached architecture as ConnectPrinter, so both calls reach the same library
    ''' unless m_strProcessor is reassigned in between.
    ''' </summary>
    Public Function DisconnectPrinter() As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.DisconnectPrinter_x64()
            Case False
                Return BxlPrinterLibrary.DisconnectPrinter_x86()
        End Select
    End Function

    ''' <summary>
    ''' StartLabel and EndLabel are forwarded independently. The wrapper does not track whether a
    ''' label is open, so pairing them correctly is up to the caller.
    ''' </summary>
    Public Function StartLabel() As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.StartLabel_x64()
            Case False
                Return BxlPrinterLibrary.StartLabel_x86()
        End Select
    End Function

    ''' <summary>
    ''' As a Sub it returns nothing, so a caller cannot learn from this wrapper whether ending the
    ''' label worked.
    ''' </summary>
    Public Sub EndLabel()
        Select Case IsWow64()
            Case True
                PrinterLibX64.EndLabel_x64()
            Case False
                BxlPrinterLibrary.EndLabel_x86()
        End Select
    End Sub

    ''' <summary>
    ''' Returns an Integer from the library rather than a Boolean. The caller's StringBuilder object
    ''' itself reaches the library call, so anything that call writes into it is visible to the
    ''' caller afterwards. Its capacity is whatever the caller allocated.
    ''' </summary>
    Public Function GetSELTETEC_PrinterList(ByVal strInstalledPrinter As Text.StringBuilder) As Integer
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.GetSELTETEC_PrinterList_x64(strInstalledPrinter)
            Case False
                Return BxlPrinterLibrary.GetSELTETEC_PrinterList_x86(strInstalledPrinter)
        End Select
    End Function

    ''' <summary>
    ''' Uses the same shared-buffer pattern as GetSELTETEC_PrinterList, but the result is Boolean.
    ''' </summary>
    Public Function GetDllVersion(ByVal strDllVersion As Text.StringBuilder) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.GetDllVersion_x64(strDllVersion)
            Case False
                Return BxlPrinterLibrary.GetDllVersion_x86(strDllVersion)
        End Select
    End Function

    ''' <summary>
    ''' Takes no arguments. The Integer comes straight from the chosen library with no unit
    ''' conversion in the wrapper.
    ''' </summary>
    Public Function GetPrinterResolution() As Integer
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.GetPrinterResolution_x64()
            Case False
                Return BxlPrinterLibrary.GetPrinterResolution_x86()
        End Select
    End Function

    ''' <summary>
    ''' All nine arguments, including bHRI and pData, pass through in the declared order. Positions,
    ''' widths and rotation get no range check here.
    ''' </summary>
    Public Function Print1DBarcode(ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nBarcodeType As Integer, ByVal nNarrowBarWidth As Integer, ByVal nWideBarWidth As Integer, ByVal nBarcodeHeight As Integer, ByVal nRotation As Integer, ByVal bHRI As Boolean, ByVal pData As String) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.Print1DBarcode_x64(nHorizontalPos, nVerticalPos, nBarcodeType, nNarrowBarWidth, nWideBarWidth, nBarcodeHeight, nRotation, bHRI, pData)
            Case False
                Return BxlPrinterLibrary.Print1DBarcode_x86(nHorizontalPos, nVerticalPos, nBarcodeType, nNarrowBarWidth, nWideBarWidth, nBarcodeHeight, nRotation, bHRI, pData)
        End Select
    End Function

    ''' <summary>
    ''' The eight arguments are positional, so their order here must match both library entries
    ''' exactly.
    ''' </summary>
    Public Function PrintDeviceFont(ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nFontName As Integer, ByVal nHorizontalMulti As Integer, ByVal nVerticalMulti As Integer, ByVal nRotation As Integer, ByVal bBold As Boolean, ByVal szText As String) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintDeviceFont_x64(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText)
            Case False
                Return BxlPrinterLibrary.PrintDeviceFont_x86(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText)
        End Select
    End Function

    ''' <summary>
    ''' Differs from PrintDeviceFont only in the trailing nCodePage argument and in calling each
    ''' library's W entry.
    ''' </summary>
    Public Function PrintDeviceFontW(ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nFontName As Integer, ByVal nHorizontalMulti As Integer, ByVal nVerticalMulti As Integer, ByVal nRotation As Integer, ByVal bBold As Boolean, ByVal szText As String, ByVal nCodePage As Integer) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintDeviceFontW_x64(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText, nCodePage)
            Case False
                Return BxlPrinterLibrary.PrintDeviceFontW_x86(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText, nCodePage)
        End Select
    End Function

    ''' <summary>
    ''' bAutoCut is declared Integer despite its prefix and is forwarded as an Integer, while
    ''' bBackFeeding is a Boolean. Both libraries receive these same types.
    ''' </summary>
    Public Function SetConfigOfPrinter(ByVal nSpeed As Integer, ByVal nDensity As Integer, ByVal nOrientation As Integer, ByVal bAutoCut As Integer, ByVal nCuttingPeriod As Integer, ByVal bBackFeeding As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.SetConfigOfPrinter_x64(nSpeed, nDensity, nOrientation, bAutoCut, nCuttingPeriod, bBackFeeding)
            Case False
                Return BxlPrinterLibrary.SetConfigOfPrinter_x86(nSpeed, nDensity, nOrientation, bAutoCut, nCuttingPeriod, bBackFeeding)
        End Select
    End Function

    ''' <summary>
    ''' Both counts are forwarded untouched, so zero or negative values are not rejected by the
    ''' wrapper.
    ''' </summary>
    Public Function Prints(ByVal nLabelSet As Integer, ByVal nCopiesOfEachLabel As Integer) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.Prints_x64(nLabelSet, nCopiesOfEachLabel)
            Case False
                Return BxlPrinterLibrary.Prints_x86(nLabelSet, nCopiesOfEachLabel)
        End Select
    End Function

    ''' <summary>
    ''' The spelling nHorizontalMagin is kept as is. Only the position of each of the seven
    ''' arguments matters to the library call.
    ''' </summary>
    Public Function SetPaper(ByVal nHorizontalMagin As Integer, ByVal nVerticalMargin As Integer, ByVal nPaperWidth As Integer, ByVal nPaperLength As Integer, ByVal nMediaType As Integer, ByVal nOffSet As Integer, ByVal nGapLengthORThicknessOfBlackLine As Integer) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.SetPaper_x64(nHorizontalMagin, nVerticalMargin, nPaperWidth, nPaperLength, nMediaType, nOffSet, nGapLengthORThicknessOfBlackLine)
            Case False
                Return BxlPrinterLibrary.SetPaper_x86(nHorizontalMagin, nVerticalMargin, nPaperWidth, nPaperLength, nMediaType, nOffSet, nGapLengthORThicknessOfBlackLine)
        End Select
    End Function

    ''' <summary>
    ''' Takes no arguments and returns the chosen library's Boolean directly.
    ''' </summary>
    Public Function ClearBuffer() As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.ClearBuffer_x64()
            Case False
                Return BxlPrinterLibrary.ClearBuffer_x86()
        End Select
    End Function

    ''' <summary>
    ''' Start and end coordinates are not reordered. If an end value is smaller than its start, the
    ''' library receives them exactly as given.
    ''' </summary>
    Public Function PrintBlock(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal nHorizontalEndPos As Integer, ByVal nVerticalEndPos As Integer, ByVal nOption As Integer, ByVal nThickness As Integer) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintBlock_x64(nHorizontalStartPos, nVerticalStartPos, nHorizontalEndPos, nVerticalEndPos, nOption, nThickness)
            Case False
                Return BxlPrinterLibrary.PrintBlock_x86(nHorizontalStartPos, nVerticalStartPos, nHorizontalEndPos, nVerticalEndPos, nOption, nThickness)
        End Select
    End Function

    ''' <summary>
    ''' The four integers are forwarded unchanged; nDiameter is not checked for zero or negative
    ''' values.
    ''' </summary>
    Public Function PrintCircle(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal nDiameter As Integer, ByVal nMulti As Integer) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintCircle_x64(nHorizontalStartPos, nVerticalStartPos, nDiameter, nMulti)
            Case False
                Return BxlPrinterLibrary.PrintCircle_x86(nHorizontalStartPos, nVerticalStartPos, nDiameter, nMulti)
        End Select
    End Function

    ''' <summary>
    ''' Returns the library's Integer, not a Boolean. bAddCrLf is only passed along, and the wrapper
    ''' appends no characters itself.
    ''' </summary>
    Public Function PrintDirect(ByVal pDirectData As String, ByVal bAddCrLf As Boolean) As Integer
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintDirect_x64(pDirectData, bAddCrLf)
            Case False
                Return BxlPrinterLibrary.PrintDirect_x86(pDirectData, bAddCrLf)
        End Select
    End Function

    ''' <summary>
    ''' nDataLength is forwarded separately and is never compared with pDirectData.Length. For
    ''' example, a 10-character string with length 5 reaches the library as exactly those two
    ''' values.
    ''' </summary>
    Public Function WriteBuffer(ByVal pDirectData As String, ByVal nDataLength As Integer) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.WriteBuffer_x64(pDirectData, nDataLength)
            Case False
                Return BxlPrinterLibrary.WriteBuffer_x86(pDirectData, nDataLength)
        End Select
    End Function

    ''' <summary>
    ''' The four TrueFont methods (plain, W, Lib, LibW) take identical ten-argument lists and differ
    ''' only in which library entry they call. nRotaion keeps its spelling.
    ''' </summary>
    Public Function PrintTrueFont(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintTrueFont_x64(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintTrueFont_x86(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Takes the same arguments as PrintTrueFont, routed to each library's W entry.
    ''' </summary>
    Public Function PrintTrueFontW(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintTrueFontW_x64(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintTrueFontW_x86(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Takes the same arguments as PrintTrueFont, routed to each library's Lib entry.
    ''' </summary>
    Public Function PrintTrueFontLib(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintTrueFontLib_x64(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintTrueFontLib_x86(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Takes the same arguments as PrintTrueFont, routed to each library's LibW entry.
    ''' </summary>
    Public Function PrintTrueFontLibW(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintTrueFontLibW_x64(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintTrueFontLibW_x86(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Inserts nPrintWidth and nAlignment between strText and bDataCompression. Since the arguments
    ''' are positional, this order must match both library signatures.
    ''' </summary>
    Public Function PrintTrueFontLibWithAlign(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal nPrintWidth As Integer, ByVal nAlignment As Integer, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintTrueFontLibWithAlign_x64(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, nPrintWidth, nAlignment, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintTrueFontLibWithAlign_x86(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, nPrintWidth, nAlignment, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Takes the same twelve arguments as PrintTrueFontLibWithAlign, routed to the W entries.
    ''' </summary>
    Public Function PrintTrueFontLibWithAlignW(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String, ByVal nPrintWidth As Integer, ByVal nAlignment As Integer, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintTrueFontLibWithAlignW_x64(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, nPrintWidth, nAlignment, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintTrueFontLibWithAlignW_x86(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, nPrintWidth, nAlignment, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Takes thirteen arguments. strRightSideCharSpacing and strTextAlignment are strings rather
    ''' than numbers and pass through unparsed.
    ''' </summary>
    Public Function PrintVectorFont(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontSelection As String, ByVal nFontWidth As Integer, ByVal nFontHeight As Integer, ByVal strRightSideCharSpacing As String, ByVal bBold As Boolean, ByVal bReversePrinting As Boolean, ByVal bTextStyle As Boolean, ByVal nRotation As Integer, ByVal strTextAlignment As String, ByVal nTextDirection As Integer, ByVal pData As String) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintVectorFont_x64(nXPos, nYPos, strFontSelection, nFontWidth, nFontHeight, strRightSideCharSpacing, bBold, bReversePrinting, bTextStyle, nRotation, strTextAlignment, nTextDirection, pData)
            Case False
                Return BxlPrinterLibrary.PrintVectorFont_x86(nXPos, nYPos, strFontSelection, nFontWidth, nFontHeight, strRightSideCharSpacing, bBold, bReversePrinting, bTextStyle, nRotation, strTextAlignment, nTextDirection, pData)
        End Select
    End Function

    ''' <summary>
    ''' Identical to PrintVectorFont, plus nCodePage appended last.
    ''' </summary>
    Public Function PrintVectorFontW(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontSelection As String, ByVal nFontWidth As Integer, ByVal nFontHeight As Integer, ByVal strRightSideCharSpacing As String, ByVal bBold As Boolean, ByVal bReversePrinting As Boolean, ByVal bTextStyle As Boolean, ByVal nRotation As Integer, ByVal strTextAlignment As String, ByVal nTextDirection As Integer, ByVal pData As String, ByVal nCodePage As Integer) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintVectorFontW_x64(nXPos, nYPos, strFontSelection, nFontWidth, nFontHeight, strRightSideCharSpacing, bBold, bReversePrinting, bTextStyle, nRotation, strTextAlignment, nTextDirection, pData, nCodePage)
            Case False
                Return BxlPrinterLibrary.PrintVectorFontW_x86(nXPos, nYPos, strFontSelection, nFontWidth, nFontHeight, strRightSideCharSpacing, bBold, bReversePrinting, bTextStyle, nRotation, strTextAlignment, nTextDirection, pData, nCodePage)
        End Select
    End Function

    ''' <summary>
    ''' The seven arguments pass through in order. nModel, nECCLevel and nSize are not range-checked
    ''' here.
    ''' </summary>
    Public Function PrintQRCode(ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal nModel As Integer, ByVal nECCLevel As Integer, ByVal nSize As Integer, ByVal nRotation As Integer, ByVal pData As String) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintQRCode_x64(nXPos, nYPos, nModel, nECCLevel, nSize, nRotation, pData)
            Case False
                Return BxlPrinterLibrary.PrintQRCode_x86(nXPos, nYPos, nModel, nECCLevel, nSize, nRotation, pData)
        End Select
    End Function

    ''' <summary>
    ''' pBitmapFilename is forwarded as a plain string; the wrapper neither checks that the file
    ''' exists nor opens it.
    ''' </summary>
    Public Function PrintImageLib(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal pBitmapFilename As String, ByVal nDither As Integer, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintImageLib_x64(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintImageLib_x86(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Takes the same arguments as PrintImageLib, routed to each library's W entry.
    ''' </summary>
    Public Function PrintImageLibW(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal pBitmapFilename As String, ByVal nDither As Integer, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintImageLibW_x64(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintImageLibW_x86(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' Adds nNewWidth and nNewHeight before the file name, compared with PrintImageLib.
    ''' </summary>
    Public Function PrintImageLibWithSize(ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal nNewWidth As Integer, ByVal nNewHeight As Integer, ByVal pBitmapFilename As String, ByVal nDither As Integer, ByVal bDataCompression As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.PrintImageLibWithSize_x64(nHorizontalStartPos, nVerticalStartPos, nNewWidth, nNewHeight, pBitmapFilename, nDither, bDataCompression)
            Case False
                Return BxlPrinterLibrary.PrintImageLibWithSize_x86(nHorizontalStartPos, nVerticalStartPos, nNewWidth, nNewHeight, pBitmapFilename, nDither, bDataCompression)
        End Select
    End Function

    ''' <summary>
    ''' The flag goes only to the library chosen at this moment. If m_strProcessor is changed later,
    ''' subsequent calls reach the other library, which never received this setting.
    ''' </summary>
    Public Function SetShowMsgBox(ByVal bShowMsgBox As Boolean) As Boolean
        Select Case IsWow64()
            Case True
                Return PrinterLibX64.SetShowMsgBox_x64(bShowMsgBox)
            Case False
                Return BxlPrinterLibrary.SetShowMsgBox_x86(bShowMsgBox)
        End Select
    End Function

    ''' <summary>
    ''' As with SetShowMsgBox, only the currently selected library receives this call, and as a Sub
    ''' it reports no result.
    ''' </summary>
    Public Sub DEBUGLOG_ON()
        Select Case IsWow64()
            Case True
                PrinterLibX64.DEBUGLOG_ON_x64()
            Case False
                BxlPrinterLibrary.DEBUGLOG_ON_x86()
        End Select
    End Sub

    ''' <summary>
    ''' Goes through the same architecture selection as DEBUGLOG_ON, so it reaches the same library
    ''' while the cache is unchanged.
    ''' </summary>
    Public Sub DEBUGLOG_OFF()
        Select Case IsWow64()
            Case True
                PrinterLibX64.DEBUGLOG_OFF_x64()
            Case False
                BxlPrinterLibrary.DEBUGLOG_OFF_x86()
        End Select
    End Sub

#End Region

End Class
End Namespace
