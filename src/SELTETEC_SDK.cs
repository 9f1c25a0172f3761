/*
 * Defines integer option codes for a label printer SDK, plus a static BXLLIB facade. Apart from
 * Is64Bit, each BXLLIB method passes its arguments, unchanged and in the same order, to the method
 * of the same name on either BXLLIB_x64 or BXLLIB_x86, and returns that result. Which of the two
 * is called depends on the PROCESSOR_ARCHITECTURE environment variable. Most methods read the
 * is64bit field, computed once when the type initializes. SetCharacterset and the methods from
 * PrintAztec through PrintRSSBarcode call Is64Bit() again on every call. No method here validates
 * a value or converts an enum, so callers cast the enums to int themselves.
 */
using System;
using System.Text;
using System.Windows.Forms;

namespace SolbeVio
{
    /// <summary>
    /// Numbered from 0 with implicit steps, so RFID_ISO18000_6TYPEA is 1 and
    /// RFID_EPC_CLASS1_GENERATION2 is 5. Inserting a member in the middle would shift the code of
    /// every member after it.
    /// </summary>
    enum SLCS_RFID_TRANSPONDER_TYPE
    {
        RFID_NONE = 0,
        RFID_ISO18000_6TYPEA,
        RFID_ISO18000_6TYPEB,
        RFID_EPC_CLASS0,
        RFID_EPC_CLASS1,
        RFID_EPC_CLASS1_GENERATION2,
    };

    /// <summary>
    /// Starts at 1, so RFID_HEXADECIMAL is 2, RFID_USER is 3 and RFID_EPC is 4. No member has the
    /// value 0, so default(SLCS_RFID_DATA_TYPE) matches none of the names.
    /// </summary>
    enum SLCS_RFID_DATA_TYPE
    {
        RFID_ASCII = 1,
        RFID_HEXADECIMAL,
        RFID_USER,
        RFID_EPC,
    };

    /// <summary>
    /// Implicit codes 0 to 2, so (int)BLACKMARK is 2.
    /// </summary>
    enum SLCS_MEDIA_TYPE
    {
        GAP = 0,
        CONTINUOUS,
        BLACKMARK
    };

    /// <summary>
    /// Every value is written out (0 to 4), so reordering the members leaves their codes unchanged.
    /// </summary>
    enum SLCS_BLOCK_OPTION
    {
        LINE_OVER_WRITING = 0,
        LINE_EXCLUSIVE_OR = 1,
        LINE_DELETE = 2,
        SLOPE = 3,
        BOX = 4
    };

    /// <summary>
    /// Each value equals its suffix, so (int)CIRCLE_SIZE_3 is 3. There is no member for 0.
    /// </summary>
    enum SLCS_CIRCLE_SIZE
    {
        CIRCLE_SIZE_1 = 1,
        CIRCLE_SIZE_2 = 2,
        CIRCLE_SIZE_3 = 3,
        CIRCLE_SIZE_4 = 4,
        CIRCLE_SIZE_5 = 5,
        CIRCLE_SIZE_6 = 6
    };

    /// <summary>
    /// Implicit codes 0 to 2, so PDF417_BINARY_TYPE is 2.
    /// </summary>
    enum SLCS_PDF417_DATA_TYPE
    {
        PDF417_TEXT_TYPE = 0,
        PDF417_NUMERIC_TYPE,
        PDF417_BINARY_TYPE
    };

    /// <summary>
    /// Only the first value is explicit, so the codes run 1 to 4 and DATAMATRIX_SIZE_4 is 4.
    /// </summary>
    enum SLCS_DATAMATRIX_SIZE
    {
        DATAMATRIX_SIZE_1 = 1,
        DATAMATRIX_SIZE_2,
        DATAMATRIX_SIZE_3,
        DATAMATRIX_SIZE_4
    };

    enum SLCS_ORIENTATION
    {
        TOP2BOTTOM = 0,
        BOTTOM2TOP = 1
    };

    /// <summary>
    /// Explicit 1 and 2, so the cast value matches the model number in the name.
    /// </summary>
    enum SLCS_QRCODE_MODEL
    {
        QRMODEL_1 = 1,
        QRMODEL_2 = 2
    };

    /// <summary>
    /// Codes 1 to 4 in the order L, M, Q, H, so QRECCLEVEL_H casts to 4. No member is 0.
    /// </summary>
    enum SLCS_QRCODE_ECC_LEVEL
    {
        QRECCLEVEL_L = 1,
        QRECCLEVEL_M = 2,
        QRECCLEVEL_Q = 3,
        QRECCLEVEL_H = 4
    };

    /// <summary>
    /// The codes are not consecutive. DITHER_NONE is -1, DITHER_1 is 0, and DITHER_2 follows
    /// implicitly at 1. DITHER_3 jumps to 6 and DITHER_4 follows at 7. A member's position
    /// therefore does not give its code, and adding 1 to a code does not always land on the next
    /// member.
    /// </summary>
    enum SLCS_DITHER_OPTION
    {
        DITHER_NONE = -1,
        DITHER_1 = 0,
        DITHER_2,
        DITHER_3 = 6,
        DITHER_4
    };

    /// <summary>
    /// A member set from a char literal takes that character's code, so (int)LEFTALIGN is 76 and
    /// (int)CENTERALIGN is 67. To pass one where a String is expected, convert it with
    /// ((char)RIGHTALIGN).ToString(), which gives "R".
    /// </summary>
    enum SLCS_FONT_ALIGNMENT
    {
        LEFTALIGN = 'L',
        RIGHTALIGN = 'R',
        CENTERALIGN = 'C'
    }

    enum SLCS_FONT_DIRECTION
    {
        LEFTTORIGHT = 0,
        RIGHTTOLEFT = 1
    }

    /// <summary>
    /// Char-coded like the alignment enum: ASCII is 85, KS5601 is 75, BIG5 is 66, GB2312 is 71 and
    /// ShiftJIS is 74. PrintVectorFont takes FontSelection as a String, so a value passed there as
    /// a string needs ((char)value).ToString() rather than a cast to int.
    /// </summary>
    enum SLCS_VECTOR_FONT
    {
        ASCII = 'U',
        KS5601 = 'K',
        BIG5 = 'B',
        GB2312 = 'G',
        ShiftJIS = 'J'
    }

    /// <summary>
    /// The code times 90 gives the angle in the name, for example ROTATE_270 is 3.
    /// </summary>
    enum SLCS_ROTATION
    {
        ROTATE_0 = 0,
        ROTATE_90 = 1,
        ROTATE_180 = 2,
        ROTATE_270 = 3
    };

    /// <summary>
    /// Explicit codes 0 to 3. ALIGN_BOTH_SIDE is 3.
    /// </summary>
    enum SLCS_ALIGNMENT
    {
        ALIGN_LEFT = 0,
        ALIGN_CENTER = 1,
        ALIGN_RIGHT = 2,
        ALIGN_BOTH_SIDE = 3
    };

    /// <summary>
    /// Has no state besides is64bit. Each forwarding member has the same two-branch shape, so
    /// adding a function here means both BXLLIB_x64 and BXLLIB_x86 must expose a method with that
    /// name and a compatible signature, or this class will not compile.
    /// </summary>
    class BXLLIB
    {
        /// <summary>
        /// Returns false only when PROCESSOR_ARCHITECTURE is exactly "x86" (an ordinal,
        /// case-sensitive comparison). Any other value gives true, including "X86" or a null result
        /// when the variable is absent. Windows reports "x86" to a 32-bit process even on a 64-bit
        /// system, so the result follows the bitness the process runs as.
        /// </summary>
        public static Boolean Is64Bit()
        {
            Boolean bIs64Bit = true;

            if(System.Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE") == "x86")
            {
                bIs64Bit = false;
            }

            return bIs64Bit;
        }
        
        /// <summary>
        /// Set by the static field initializer before the type is first used, so methods that read
        /// it keep the same branch for the life of the process. A later change to the environment
        /// variable does not reach them.
        /// </summary>
        static bool is64bit = Is64Bit(); 

        /// <summary>
        /// Passes the name through untouched. Exceptions thrown by the target are not caught here
        /// and reach the caller.
        /// </summary>
        public static bool ConnectPrinter(string strPrinterName)
        {
            if (is64bit)
                return BXLLIB_x64.ConnectPrinter(strPrinterName);
            else
                return BXLLIB_x86.ConnectPrinter(strPrinterName);
        }        
        public static bool DisconnectPrinter()
        {
            if (is64bit)
                return BXLLIB_x64.DisconnectPrinter();
            else
                return BXLLIB_x86.DisconnectPrinter();
        }
        /// <summary>
        /// Returns the target's bool. EndLabel below returns void, so that step reports no success
        /// or failure through this layer.
        /// </summary>
        public static bool StartLabel()
        {
            if (is64bit)
                return BXLLIB_x64.StartLabel();
            else
                return BXLLIB_x86.StartLabel();
        }
        public static void EndLabel()
        {
            if (is64bit)
                BXLLIB_x64.EndLabel();
            else
                BXLLIB_x86.EndLabel();
        }
        /// <summary>
        /// The int comes back exactly as the target returns it. No scaling or unit conversion
        /// happens here.
        /// </summary>
        public static int GetPrinterResolution()
        {
            if (is64bit)
                return BXLLIB_x64.GetPrinterResolution();
            else
                return BXLLIB_x86.GetPrinterResolution();
        }
        /// <summary>
        /// Passes the same StringBuilder instance on, so anything the target writes into it is
        /// visible to the caller afterwards. The caller chooses its capacity before the call. The
        /// int result is returned without interpretation.
        /// </summary>
        public static int GetSELTETEC_PrinterList(StringBuilder strBxlPrtList)
        {
            if (is64bit)
                return BXLLIB_x64.GetSELTETEC_PrinterList(strBxlPrtList);
            else
                return BXLLIB_x86.GetSELTETEC_PrinterList(strBxlPrtList);
        }
        /// <summary>
        /// Same pattern as the printer list: the caller's StringBuilder goes through as is, and the
        /// bool result comes back unchanged.
        /// </summary>
        public static Boolean GetDllVersion(StringBuilder strDllVersion)
        {
            if (is64bit)
                return BXLLIB_x64.GetDllVersion(strDllVersion);
            else
                return BXLLIB_x86.GetDllVersion(strDllVersion);
        }
        /// <summary>
        /// nRotation and nHRI are plain ints, so an enum value must be cast. For example,
        /// (int)SLCS_ROTATION.ROTATE_90 passes 1.
        /// </summary>
        public static Boolean Print1DBarcode(int nHorizontalPos, int nVerticalPos, int nBarcodeType, int nNarrowBarWidth, int nWideBarWidth, int nBarcodeHeight, int nRotation, int nHRI, String pData)
        {
            if (is64bit)
                return BXLLIB_x64.Print1DBarcode(nHorizontalPos, nVerticalPos, nBarcodeType, nNarrowBarWidth, nWideBarWidth, nBarcodeHeight, nRotation, nHRI, pData);
            else
                return BXLLIB_x86.Print1DBarcode(nHorizontalPos, nVerticalPos, nBarcodeType, nNarrowBarWidth, nWideBarWidth, nBarcodeHeight, nRotation, nHRI, pData);
        }
        public static Boolean PrintDeviceFont(int nHorizontalPos, int nVerticalPos, int nFontName, int nHorizontalMulti, int nVerticalMulti, int nRotation, bool bBold, String szText)
        {
            if (is64bit)
                return BXLLIB_x64.PrintDeviceFont(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText);
            else
                return BXLLIB_x86.PrintDeviceFont(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText);
        }
        /// <summary>
        /// Identical to PrintDeviceFont except for the trailing nCodePage, which is forwarded as
        /// the last argument to the W method of the chosen target.
        /// </summary>
        public static Boolean PrintDeviceFontW(int nHorizontalPos, int nVerticalPos, int nFontName, int nHorizontalMulti, int nVerticalMulti, int nRotation, bool bBold, String szText, int nCodePage)
        {
            if (is64bit)
                return BXLLIB_x64.PrintDeviceFontW(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText, nCodePage);
            else
                return BXLLIB_x86.PrintDeviceFontW(nHorizontalPos, nVerticalPos, nFontName, nHorizontalMulti, nVerticalMulti, nRotation, bBold, szText, nCodePage);
        }
        /// <summary>
        /// nOrientation is an int. Casting SLCS_ORIENTATION.BOTTOM2TOP passes 1.
        /// </summary>
        public static Boolean SetConfigOfPrinter(int nSpeed, int nDensity, int nOrientation, bool bAutoCut, int nCuttingPeriod, bool bBackFeeding)
        {
            if (is64bit)
                return BXLLIB_x64.SetConfigOfPrinter(nSpeed, nDensity, nOrientation, bAutoCut, nCuttingPeriod, bBackFeeding);
            else
                return BXLLIB_x86.SetConfigOfPrinter(nSpeed, nDensity, nOrientation, bAutoCut, nCuttingPeriod, bBackFeeding);
        }
        public static Boolean Prints(int nLabelSet, int nCopiesOfEachLabel)
        {
            if(is64bit)
                return BXLLIB_x64.Prints(nLabelSet, nCopiesOfEachLabel);
            else
                return BXLLIB_x86.Prints(nLabelSet, nCopiesOfEachLabel);
        }
        /// <summary>
        /// Calls Is64Bit() instead of reading is64bit, so the environment variable is read again on
        /// each call. If the process changes that variable after startup, this branch can differ
        /// from the one taken by methods that use the cached field.
        /// </summary>
        public static Boolean SetCharacterset(int nInternationalCharacterSet, int nCodepage)
        {
            if (Is64Bit())
                return BXLLIB_x64.SetCharacterset(nInternationalCharacterSet, nCodepage);
            else
                return BXLLIB_x86.SetCharacterset(nInternationalCharacterSet, nCodepage);
        }
        /// <summary>
        /// nMediaType is an int. Casting SLCS_MEDIA_TYPE.CONTINUOUS passes 1 and BLACKMARK passes
        /// 2. The last parameter is passed through whatever the media type is.
        /// </summary>
        public static Boolean SetPaper(int nHorizontalMagin, int nVerticalMargin, int nPaperWidth, int nPaperLength, int nMediaType, int nOffSet, int nGapLengthORThicknessOfBlackLine)
        {
            if (is64bit)
                return BXLLIB_x64.SetPaper(nHorizontalMagin, nVerticalMargin, nPaperWidth, nPaperLength, nMediaType, nOffSet, nGapLengthORThicknessOfBlackLine);
            else
                return BXLLIB_x86.SetPaper(nHorizontalMagin, nVerticalMargin, nPaperWidth, nPaperLength, nMediaType, nOffSet, nGapLengthORThicknessOfBlackLine);
        }
        public static Boolean ClearBuffer()
        {
            if (is64bit)
                return BXLLIB_x64.ClearBuffer();
            else
                return BXLLIB_x86.ClearBuffer();
        }
        /// <summary>
        /// nOption is an int. Casting SLCS_BLOCK_OPTION.BOX passes 4. The start and end coordinates
        /// are forwarded in the order given, and this layer does not swap or normalize them.
        /// </summary>
        public static Boolean PrintBlock(int nHorizontalStartPos, int nVerticalStartPos, int nHorizontalEndPos, int nVerticalEndPos, int nOption, int nThickness)
        {
            if (is64bit)
                return BXLLIB_x64.PrintBlock(nHorizontalStartPos, nVerticalStartPos, nHorizontalEndPos, nVerticalEndPos, nOption, nThickness);
            else
                return BXLLIB_x86.PrintBlock(nHorizontalStartPos, nVerticalStartPos, nHorizontalEndPos, nVerticalEndPos, nOption, nThickness);
        }
        /// <summary>
        /// All four ints are forwarded without range checks.
        /// </summary>
        public static Boolean PrintCircle(int nHorizontalStartPos, int nVerticalStartPos, int nDiameter, int nMulti)
        {
            if (is64bit)
                return BXLLIB_x64.PrintCircle(nHorizontalStartPos, nVerticalStartPos, nDiameter, nMulti);
            else
                return BXLLIB_x86.PrintCircle(nHorizontalStartPos, nVerticalStartPos, nDiameter, nMulti);
        }
        /// <summary>
        /// The string is not altered here. Any CR/LF handling depends only on bAddCrLf, which is
        /// forwarded to the target.
        /// </summary>
        public static Boolean PrintDirect(String pDirectData, Boolean bAddCrLf)
        {
            if (is64bit)
                return BXLLIB_x64.PrintDirect(pDirectData, bAddCrLf);
            else
                return BXLLIB_x86.PrintDirect(pDirectData, bAddCrLf);
        }
        /// <summary>
        /// nDataLength is forwarded separately from pDirectData and is not compared with
        /// pDirectData.Length here.
        /// </summary>
        public static Boolean WriteBuffer(String pDirectData, int nDataLength)
        {
            if (is64bit)
                return BXLLIB_x64.WriteBuffer(pDirectData, nDataLength);
            else
                return BXLLIB_x86.WriteBuffer(pDirectData, nDataLength);
        }
        /// <summary>
        /// All four PrintTrueFont variants share this exact parameter list. They differ only in
        /// which target method is called, so changing one signature means checking the other three.
        /// </summary>
        public static Boolean PrintTrueFont(int nXPos, int nYPos, String strFontName, int nFontSize, int nRotaion, bool bItalic, bool bBold, bool bUnderline, String strText, bool bDataCompression)
        {
            if (is64bit)
                return BXLLIB_x64.PrintTrueFont(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
            else
                return BXLLIB_x86.PrintTrueFont(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
        }
        public static Boolean PrintTrueFontW(int nXPos, int nYPos, String strFontName, int nFontSize, int nRotaion, bool bItalic, bool bBold, bool bUnderline, String strText, bool bDataCompression)
        {
            if (is64bit)
                return BXLLIB_x64.PrintTrueFontW(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
            else
                return BXLLIB_x86.PrintTrueFontW(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
        }
        public static Boolean PrintTrueFontLib(int nXPos, int nYPos, String strFontName, int nFontSize, int nRotaion, bool bItalic, bool bBold, bool bUnderline, String strText, bool bDataCompression)
        {
            if (is64bit)
                return BXLLIB_x64.PrintTrueFontLib(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
            else
                return BXLLIB_x86.PrintTrueFontLib(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
        }
        public static Boolean PrintTrueFontLibW(int nXPos, int nYPos, String strFontName, int nFontSize, int nRotaion, bool bItalic, bool bBold, bool bUnderline, String strText, bool bDataCompression)
        {
            if (is64bit)
                return BXLLIB_x64.PrintTrueFontLibW(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
            else
                return BXLLIB_x86.PrintTrueFontLibW(nXPos, nYPos, strFontName, nFontSize, nRotaion, bItalic, bBold, bUnderline, strText, bDataCompression);
        }
        /// <summary>
        /// FontSelection, RightSideCharSpacing and TextAlignment are Strings among the int and bool
        /// parameters. Char-coded enum values must be turned into one-character strings before they
        /// are passed in these positions.
        /// </summary>
        public static Boolean PrintVectorFont(int nXPos, int nYPos,
                                                            String FontSelection,
                                                            int FontWidth,
                                                            int FontHeight,
                                                            String RightSideCharSpacing,
                                                            bool bBold,
                                                            bool ReversePrinting,
                                                            bool TextStyle,
                                                            int Rotation,
                                                            String TextAlignment,
                                                            int TextDirection,
                                                            String pData)
        {
            if (is64bit)
                return BXLLIB_x64.PrintVectorFont(nXPos, nYPos, FontSelection, FontWidth, FontHeight, RightSideCharSpacing, bBold, ReversePrinting, TextStyle, Rotation, TextAlignment, TextDirection, pData);
            else
                return BXLLIB_x86.PrintVectorFont(nXPos, nYPos, FontSelection, FontWidth, FontHeight, RightSideCharSpacing, bBold, ReversePrinting, TextStyle, Rotation, TextAlignment, TextDirection, pData);
        }
        /// <summary>
        /// Same as PrintVectorFont, with nCodePage appended as the final forwarded argument.
        /// </summary>
        public static Boolean PrintVectorFontW(int nXPos, int nYPos,
                                                            String FontSelection,
                                                            int FontWidth,
                                                            int FontHeight,
                                                            String RightSideCharSpacing,
                                                            bool bBold,
                                                            bool ReversePrinting,
                                                            bool TextStyle,
                                                            int Rotation,
                                                            String TextAlignment,
                                                            int TextDirection,
                                                            String pData,
                                                            int nCodePage)
        {
            if (is64bit)
                return BXLLIB_x64.PrintVectorFontW(nXPos, nYPos, FontSelection, FontWidth, FontHeight, RightSideCharSpacing, bBold, ReversePrinting, TextStyle, Rotation, TextAlignment, TextDirection, pData, nCodePage);
            else
                return BXLLIB_x86.PrintVectorFontW(nXPos, nYPos, FontSelection, FontWidth, FontHeight, RightSideCharSpacing, bBold, ReversePrinting, TextStyle, Rotation, TextAlignment, TextDirection, pData, nCodePage);
        }
        /// <summary>
        /// nModel and nECCLevel are ints. Casting QRMODEL_2 passes 2, and QRECCLEVEL_M passes 2 as
        /// well, so the two are easy to swap without a compiler error.
        /// </summary>
        public static Boolean PrintQRCode(int nXPos, int nYPos, int nModel, int nECCLevel, int nSize, int nRotation, String pData)
        {
            if (is64bit)
                return BXLLIB_x64.PrintQRCode(nXPos, nYPos, nModel, nECCLevel, nSize, nRotation, pData);
            else
                return BXLLIB_x86.PrintQRCode(nXPos, nYPos, nModel, nECCLevel, nSize, nRotation, pData);
        }
        /// <summary>
        /// nDataType is an int. Casting SLCS_PDF417_DATA_TYPE.PDF417_NUMERIC_TYPE passes 1. bHRI is
        /// a bool here, while the 1D barcode methods take HRI as an int.
        /// </summary>
        public static Boolean PrintPDF417(int nXPos, int nYPos, int nMaxRow, int nMaxCol, int nECLevel, int nDataType, bool bHRI, int nOriginPoint, int nModuleWidth, int nBarHeight, int nRotation, String pData)
        {
            if (is64bit)
                return BXLLIB_x64.PrintPDF417(nXPos, nYPos, nMaxRow, nMaxCol, nECLevel, nDataType, bHRI, nOriginPoint, nModuleWidth, nBarHeight, nRotation, pData);
            else
                return BXLLIB_x86.PrintPDF417(nXPos, nYPos, nMaxRow, nMaxCol, nECLevel, nDataType, bHRI, nOriginPoint, nModuleWidth, nBarHeight, nRotation, pData);
        }
        public static Boolean PrintMaxiCode(int nXPos, int nYPos, int nMode, String pData)
        {
            if (is64bit)
                return BXLLIB_x64.PrintMaxiCode(nXPos, nYPos, nMode, pData);
            else
                return BXLLIB_x86.PrintMaxiCode(nXPos, nYPos, nMode, pData);
        }
        /// <summary>
        /// nSize is an int. Casting DATAMATRIX_SIZE_2 passes 2.
        /// </summary>
        public static Boolean PrintDataMatrix(int nXPos, int nYPos, int nSize, bool bReverse, int nRotation, String pData)
        {
            if (is64bit)
                return BXLLIB_x64.PrintDataMatrix(nXPos, nYPos, nSize, bReverse, nRotation, pData);
            else
                return BXLLIB_x86.PrintDataMatrix(nXPos, nYPos, nSize, bReverse, nRotation, pData);
        }
        /// <summary>
        /// From this method through PrintRSSBarcode, each wrapper calls Is64Bit() on every call
        /// rather than reading the cached field.
        /// </summary>
        public static Boolean PrintAztec(int nHorizontalPos, int nVerticalPos, int nBarcodeSize, int nExtendedChannel, int nEccSymbol, int nMenuSymbol, int nNumberOfSymbols, int nOptionalID, int nRotation, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintAztec(nHorizontalPos, nVerticalPos, nBarcodeSize, nExtendedChannel, nEccSymbol, nMenuSymbol, nNumberOfSymbols, nOptionalID, nRotation, pData);
            else
                return BXLLIB_x86.PrintAztec(nHorizontalPos, nVerticalPos, nBarcodeSize, nExtendedChannel, nEccSymbol, nMenuSymbol, nNumberOfSymbols, nOptionalID, nRotation, pData);
        }
        public static Boolean PrintCode49(int nHorizontalPos, int nVerticalPos, int nNarrowBarWidth, int nWideBarWidth, int nBarHeight, int nHRI, int nStarting, int nRotation, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintCode49(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nHRI, nStarting, nRotation, pData);
            else
                return BXLLIB_x86.PrintCode49(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nHRI, nStarting, nRotation, pData);
        }
        /// <summary>
        /// pMode is the only String besides pData, and the two Strings are not adjacent in the
        /// argument list, so both stay in the same positions when forwarded.
        /// </summary>
        public static Boolean PrintCODABLOCK(int nHorizontalPos, int nVerticalPos, int nNarrowBarWidth, int nWideBarWidth, int nBarHeight, int nSecurity, int nDataColumns, String pMode, int nRowsEncode, int nRotation, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintCODABLOCK(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nSecurity, nDataColumns, pMode, nRowsEncode, nRotation, pData);
            else
                return BXLLIB_x86.PrintCODABLOCK(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nSecurity, nDataColumns, pMode, nRowsEncode, nRotation, pData);
        }
        /// <summary>
        /// The HRI parameter has no n prefix but is still an int, forwarded in seventh position.
        /// </summary>
        public static Boolean PrintMicroPDF(int nHorizontalPos, int nVerticalPos, int nModuleWidth, int nBarHeight, int nMode, int nRotation, int HRI, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintMicroPDF(nHorizontalPos, nVerticalPos, nModuleWidth, nBarHeight, nMode, nRotation, HRI, pData);
            else
                return BXLLIB_x86.PrintMicroPDF(nHorizontalPos, nVerticalPos, nModuleWidth, nBarHeight, nMode, nRotation, HRI, pData);
        }
        public static Boolean PrintIMB(int nHorizontalPos, int nVerticalPos, int nRotation, int nHRI, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintIMB(nHorizontalPos, nVerticalPos, nRotation, nHRI, pData);
            else
                return BXLLIB_x86.PrintIMB(nHorizontalPos, nVerticalPos, nRotation, nHRI, pData);
        }
        /// <summary>
        /// Takes two check-digit ints, nCheckdigit and nCheckdigitHri, forwarded before nRotation
        /// and nHRI.
        /// </summary>
        public static Boolean PrintMSIBarcode(int nHorizontalPos, int nVerticalPos, int nNarrowBarWidth, int nWideBarWidth, int nBarHeight, int nCheckdigit, int nCheckdigitHri, int nRotation, int nHRI, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintMSIBarcode(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nCheckdigit, nCheckdigitHri, nRotation, nHRI, pData);
            else
                return BXLLIB_x86.PrintMSIBarcode(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nCheckdigit, nCheckdigitHri, nRotation, nHRI, pData);
        }
        public static Boolean PrintPlesseyBarcode(int nHorizontalPos, int nVerticalPos, int nNarrowBarWidth, int nWideBarWidth, int nBarHeight, int nCheckdigitHRI, int nRotation, int nHRI, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintPlesseyBarcode(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nCheckdigitHRI, nRotation, nHRI, pData);
            else
                return BXLLIB_x86.PrintPlesseyBarcode(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nCheckdigitHRI, nRotation, nHRI, pData);
        }
        /// <summary>
        /// nPDF417Height and nPDF417narrowbarWidth come after the 1D bar sizes. These sit between
        /// nBarHeight and nRotation in the forwarded call.
        /// </summary>
        public static Boolean PrintTLC39Barcode(int nHorizontalPos, int nVerticalPos, int nNarrowBarWidth, int nWideBarWidth, int nBarHeight, int nPDF417Height, int nPDF417narrowbarWidth, int nRotation, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintTLC39Barcode(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nPDF417Height, nPDF417narrowbarWidth, nRotation, pData);
            else
                return BXLLIB_x86.PrintTLC39Barcode(nHorizontalPos, nVerticalPos, nNarrowBarWidth, nWideBarWidth, nBarHeight, nPDF417Height, nPDF417narrowbarWidth, nRotation, pData);
        }
        /// <summary>
        /// nRssType and the four sizing ints are forwarded in the order given. None of them is
        /// checked here.
        /// </summary>
        public static Boolean PrintRSSBarcode(int nHorizontalPos, int nVerticalPos, int nRssType, int nMagnification, int nSeparatorHeight, int nBarcodeHeight, int nSegmentWidth, int nRotation, String pData)
        {
            if (Is64Bit())
                return BXLLIB_x64.PrintRSSBarcode(nHorizontalPos, nVerticalPos, nRssType, nMagnification, nSeparatorHeight, nBarcodeHeight, nSegmentWidth, nRotation, pData);
            else
                return BXLLIB_x86.PrintRSSBarcode(nHorizontalPos, nVerticalPos, nRssType, nMagnification, nSeparatorHeight, nBarcodeHeight, nSegmentWidth, nRotation, pData);
        }

        /// <summary>
        /// nDither is an int, so SLCS_DITHER_OPTION.DITHER_NONE reaches the target as -1 and
        /// DITHER_3 as 6. The file name is passed as given, and this layer does not check that it
        /// exists.
        /// </summary>
        public static Boolean PrintImageLib(int nHorizontalStartPos, int nVerticalStartPos, String pBitmapFilename, int nDither, bool bDataCompression)
        {
            if (is64bit)
                return BXLLIB_x64.PrintImageLib(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression);
            else
                return BXLLIB_x86.PrintImageLib(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression);
        }
        /// <summary>
        /// Same arguments as PrintImageLib, routed to the W method of the chosen target.
        /// </summary>
        public static Boolean PrintImageLibW(int nHorizontalStartPos, int nVerticalStartPos, String pBitmapFilename, int nDither, bool bDataCompression)
        {
            if (is64bit)
                return BXLLIB_x64.PrintImageLibW(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression);
            else
                return BXLLIB_x86.PrintImageLibW(nHorizontalStartPos, nVerticalStartPos, pBitmapFilename, nDither, bDataCompression);
        }
        /// <summary>
        /// The bool is forwarded and the target's bool returned. Nothing in this class keeps the
        /// setting.
        /// </summary>
        public static Boolean SetShowMsgBox(Boolean bShow)
        {
            if (is64bit)
                return BXLLIB_x64.SetShowMsgBox(bShow);
            else
                return BXLLIB_x86.SetShowMsgBox(bShow);
        }
        /// <summary>
        /// Returns void, so neither logging toggle reports a result through this layer.
        /// </summary>
        public static void DEBUGLOG_ON()
        {
            if (is64bit)
                BXLLIB_x64.DEBUGLOG_ON();
            else
                BXLLIB_x86.DEBUGLOG_ON();
        }
        public static void DEBUGLOG_OFF()
        {
            if (is64bit)
                BXLLIB_x64.DEBUGLOG_OFF();
            else
                BXLLIB_x86.DEBUGLOG_OFF();
        }
        /// <summary>
        /// RFIDType is an int. Casting SLCS_RFID_TRANSPONDER_TYPE.RFID_EPC_CLASS1_GENERATION2
        /// passes 5, and RFID_NONE passes 0.
        /// </summary>
        public static Boolean RFIDSetup(int RFIDType, int NumberOfRetries, int NumberOfLabel, int RadioPower)
        {
            if (is64bit)
                return BXLLIB_x64.RFIDSetup(RFIDType, NumberOfRetries, NumberOfLabel, RadioPower);
            else
                return BXLLIB_x86.RFIDSetup(RFIDType, NumberOfRetries, NumberOfLabel, RadioPower);
        }
        public static Boolean RFIDCalibration()
        {
            if (is64bit)
                return BXLLIB_x64.RFIDCalibration();
            else
                return BXLLIB_x86.RFIDCalibration();
        }
        /// <summary>
        /// DataType is an int. Casting SLCS_RFID_DATA_TYPE.RFID_EPC passes 4. Since that enum
        /// starts at 1, an uncast default of 0 matches none of its members.
        /// </summary>
        public static Boolean RFIDWrite(int DataType, int StartingBlockNumber, int WriteByte, string Data)
        {
            if (is64bit)
                return BXLLIB_x64.RFIDWrite(DataType, StartingBlockNumber, WriteByte, Data);
            else
                return BXLLIB_x86.RFIDWrite(DataType, StartingBlockNumber, WriteByte, Data);
        }
        /// <summary>
        /// The four strings go through in the order old access, old kill, new access, new kill. No
        /// length or format check is made here.
        /// </summary>
        public static Boolean RFIDPassword(string OldAccessPwd, string OldKillPwd, string NewAccessPwd, string NewKillPwd)
        {
            if (is64bit)
                return BXLLIB_x64.RFIDPassword(OldAccessPwd, OldKillPwd, NewAccessPwd, NewKillPwd);
            else
                return BXLLIB_x86.RFIDPassword(OldAccessPwd, OldKillPwd, NewAccessPwd, NewKillPwd);
        }
        /// <summary>
        /// Takes no arguments and returns the target's bool unchanged.
        /// </summary>
        public static Boolean RFIDLock()
        {
            if (is64bit)
                return BXLLIB_x64.RFIDLock();
            else
                return BXLLIB_x86.RFIDLock();
        }       
    }
}
