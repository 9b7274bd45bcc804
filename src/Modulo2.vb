' Declares named Integer constants that the rest of the project uses instead of raw numbers; there
' are no methods, fields or state, so no call order or initialization is involved. Each is a
' compile-time Const, so the number is built into the calling code when that code is compiled. The
' first run holds the xlDialog names, ordered by value from 478 down to 1. The rest runs largely
' in reverse alphabetical order from xlZero to xl24HourClock, which scatters numerically related
' entries. Many numbers are shared by several names, so a value on its own does not tell which
' constant it came from.
Option Strict Off
Option Explicit On
''' <summary>
''' Public members of a module can be used anywhere in the project without the Modulo2 prefix. If
''' another module declares one of these names too, unqualified uses become ambiguous and must be
''' written with the module name.
''' </summary>
Module Modulo2
	'--------------------------------------------------------------------------------
	'    Constantes
	'--------------------------------------------------------------------------------
	Public Const xlDialogVbaMakeAddin As Integer = 478
	''' <summary>
	''' The dialog numbers have gaps: 478 is followed by 476, and 472 is followed by 466. Use the
	''' names, not a numeric range. A loop from 1 to 478 would land on many values that have no
	''' constant here. A new entry belongs at its value's place so the block stays in descending
	''' order.
	''' </summary>
	Public Const xlDialogActiveCellFont As Integer = 476
	Public Const xlDialogFindFile As Integer = 475
	Public Const xlDialogSummaryInfo As Integer = 474
	Public Const xlDialogScenarioMerge As Integer = 473
	Public Const xlDialogStandardWidth As Integer = 472
	Public Const xlDialogSeriesOrder As Integer = 466
	Public Const xlDialogFormatChart As Integer = 465
	Public Const xlDialogErrorbarY As Integer = 464
	Public Const xlDialogErrorbarX As Integer = 463
	Public Const xlDialogSeriesY As Integer = 462
	Public Const xlDialogSeriesX As Integer = 461
	Public Const xlDialogSeriesAxes As Integer = 460
	Public Const xlDialogOptionsListsAdd As Integer = 458
	Public Const xlDialogSaveCopyAs As Integer = 456
	Public Const xlDialogSetControlValue As Integer = 455
	Public Const xlDialogFunctionWizard As Integer = 450
	Public Const xlDialogPushbuttonProperties As Integer = 445
	Public Const xlDialogOpenText As Integer = 441
	Public Const xlDialogEditboxProperties As Integer = 438
	Public Const xlDialogListboxProperties As Integer = 437
	Public Const xlDialogLabelProperties As Integer = 436
	Public Const xlDialogCheckboxProperties As Integer = 435
	Public Const xlDialogPivotFieldUngroup As Integer = 434
	Public Const xlDialogPivotFieldGroup As Integer = 433
	Public Const xlDialogFormatCharttype As Integer = 423
	Public Const xlDialogTextToColumns As Integer = 422
	Public Const xlDialogPivotShowPages As Integer = 421
	Public Const xlDialogScrollbarProperties As Integer = 420
	Public Const xlDialogWorkbookProtect As Integer = 417
	Public Const xlDialogWorkbookTabSplit As Integer = 415
	Public Const xlDialogSubtotalCreate As Integer = 398
	Public Const xlDialogTabOrder As Integer = 394
	Public Const xlDialogChartAddData As Integer = 392
	Public Const xlDialogAddChartAutoformat As Integer = 390
	Public Const xlDialogGalleryCustom As Integer = 388
	Public Const xlDialogWorkbookName As Integer = 386
	Public Const xlDialogWorkbookUnhide As Integer = 384
	Public Const xlDialogMacroOptions As Integer = 382
	Public Const xlDialogFontProperties As Integer = 381
	Public Const xlDialogInsertTitle As Integer = 380
	Public Const xlDialogDataLabel As Integer = 379
	Public Const xlDialogMailNextLetter As Integer = 378
	Public Const xlDialogFilterAdvanced As Integer = 370
	Public Const xlDialogOptionsGeneral As Integer = 356
	Public Const xlDialogOptionsTransition As Integer = 355
	Public Const xlDialogWorkbookInsert As Integer = 354
	Public Const xlDialogChartTrend As Integer = 350
	Public Const xlDialogGalleryDoughnut As Integer = 344
	Public Const xlDialogInsertPicture As Integer = 342
	Public Const xlDialogMailLogon As Integer = 339
	Public Const xlDialogRoutingSlip As Integer = 336
	Public Const xlDialogVbaProcedureDefinition As Integer = 330
	Public Const xlDialogVbaInsertFile As Integer = 328
	Public Const xlDialogOptionsChart As Integer = 325
	Public Const xlDialogAttachToolbars As Integer = 323
	Public Const xlDialogMenuEditor As Integer = 322
	Public Const xlDialogAddinManager As Integer = 321
	Public Const xlDialogOptionsView As Integer = 320
	Public Const xlDialogOptionsEdit As Integer = 319
	Public Const xlDialogOptionsCalculation As Integer = 318
	Public Const xlDialogPivotFieldProperties As Integer = 313
	Public Const xlDialogPivotTableWizard As Integer = 312
	Public Const xlDialogScenarioSummary As Integer = 311
	Public Const xlDialogScenarioEdit As Integer = 308
	Public Const xlDialogScenarioAdd As Integer = 307
	Public Const xlDialogScenarioCells As Integer = 305
	Public Const xlDialogWorkbookNew As Integer = 302
	Public Const xlDialogFillWorkgroup As Integer = 301
	Public Const xlDialogPlacement As Integer = 300
	Public Const xlDialogAssignToTool As Integer = 293
	Public Const xlDialogChartWizard As Integer = 288
	Public Const xlDialogSaveWorkspace As Integer = 285
	Public Const xlDialogWorkbookOptions As Integer = 284
	Public Const xlDialogWorkbookCopy As Integer = 283
	Public Const xlDialogWorkbookMove As Integer = 282
	Public Const xlDialogWorkbookAdd As Integer = 281
	Public Const xlDialogCustomizeToolbar As Integer = 276
	Public Const xlDialogGallery3dSurface As Integer = 273
	Public Const xlDialogGallery3dBar As Integer = 272
	Public Const xlDialogFormatAuto As Integer = 269
	Public Const xlDialogMove As Integer = 262
	Public Const xlDialogSize As Integer = 261
	Public Const xlDialogInsertObject As Integer = 259
	Public Const xlDialogZoom As Integer = 256
	Public Const xlDialogEditionOptions As Integer = 251
	Public Const xlDialogGalleryRadar As Integer = 249
	Public Const xlDialogDefineStyle As Integer = 229
	Public Const xlDialogEditSeries As Integer = 228
	Public Const xlDialogFormatOverlay As Integer = 226
	Public Const xlDialogFormatMain As Integer = 225
	Public Const xlDialogEditColor As Integer = 223
	''' <summary>
	''' Values in this block are not unique across the module. 222 is used only here, but most small
	''' dialog numbers also belong to names in the later block, so a dialog number has to be checked
	''' against an xlDialog name.
	''' </summary>
	Public Const xlDialogPrintPreview As Integer = 222
	Public Const xlDialogShowToolbar As Integer = 220
	Public Const xlDialogAttributes As Integer = 219
	Public Const xlDialogSubscribeTo As Integer = 218
	Public Const xlDialogCreatePublisher As Integer = 217
	Public Const xlDialogObjectProtection As Integer = 214
	Public Const xlDialogAssignToObject As Integer = 213
	Public Const xlDialogApplyStyle As Integer = 212
	Public Const xlDialogSaveNewObject As Integer = 208
	Public Const xlDialogObjectProperties As Integer = 207
	Public Const xlDialogShowDetail As Integer = 204
	Public Const xlDialogDemote As Integer = 203
	Public Const xlDialogPromote As Integer = 202
	Public Const xlDialogUpdateLink As Integer = 201
	Public Const xlDialogFillGroup As Integer = 200
	Public Const xlDialogWorkgroup As Integer = 199
	Public Const xlDialogGoalSeek As Integer = 198
	Public Const xlDialogView3d As Integer = 197
	Public Const xlDialogGallery3dPie As Integer = 196
	Public Const xlDialogGallery3dLine As Integer = 195
	Public Const xlDialogGallery3dColumn As Integer = 194
	Public Const xlDialogGallery3dArea As Integer = 193
	Public Const xlDialogSortSpecial As Integer = 192
	Public Const xlDialogConsolidate As Integer = 191
	Public Const xlDialogStandardFont As Integer = 190
	Public Const xlDialogSendMail As Integer = 189
	Public Const xlDialogOpenMail As Integer = 188
	Public Const xlDialogOverlayChartType As Integer = 186
	Public Const xlDialogMainChartType As Integer = 185
	Public Const xlDialogAppSize As Integer = 171
	Public Const xlDialogAppMove As Integer = 170
	Public Const xlDialogChangeLink As Integer = 166
	Public Const xlDialogColorPalette As Integer = 161
	Public Const xlDialogSetUpdateStatus As Integer = 159
	Public Const xlDialogNote As Integer = 154
	Public Const xlDialogFormatFont As Integer = 150
	Public Const xlDialogCopyChart As Integer = 147
	Public Const xlDialogSaveWorkbook As Integer = 145
	Public Const xlDialogOutline As Integer = 142
	Public Const xlDialogSplit As Integer = 137
	Public Const xlDialogReplaceFont As Integer = 134
	Public Const xlDialogApplyNames As Integer = 133
	Public Const xlDialogSelectSpecial As Integer = 132
	Public Const xlDialogFormulaReplace As Integer = 130
	Public Const xlDialogFormatSize As Integer = 129
	Public Const xlDialogFormatMove As Integer = 128
	Public Const xlDialogRowHeight As Integer = 127
	''' <summary>
	''' The dialog numbers drop faster below 130, and the last entries run 9, 8, 7, 6, 5, 2, 1. No
	''' dialog name uses 3 or 4.
	''' </summary>
	Public Const xlDialogNew As Integer = 119
	Public Const xlDialogDeleteFormat As Integer = 111
	Public Const xlDialogDeleteName As Integer = 110
	Public Const xlDialogCopyPicture As Integer = 108
	Public Const xlDialogActivate As Integer = 103
	Public Const xlDialogWorkspace As Integer = 95
	Public Const xlDialogUnhide As Integer = 94
	Public Const xlDialogParse As Integer = 91
	Public Const xlDialogFormatText As Integer = 89
	Public Const xlDialogFormatLegend As Integer = 88
	Public Const xlDialogScale As Integer = 87
	Public Const xlDialogOverlay As Integer = 86
	Public Const xlDialogMainChart As Integer = 85
	Public Const xlDialogPatterns As Integer = 84
	Public Const xlDialogAttachText As Integer = 80
	Public Const xlDialogAxes As Integer = 78
	Public Const xlDialogGridlines As Integer = 76
	Public Const xlDialogCombination As Integer = 73
	Public Const xlDialogGalleryScatter As Integer = 72
	Public Const xlDialogGalleryPie As Integer = 71
	Public Const xlDialogGalleryLine As Integer = 70
	Public Const xlDialogGalleryColumn As Integer = 69
	Public Const xlDialogGalleryBar As Integer = 68
	Public Const xlDialogGalleryArea As Integer = 67
	Public Const xlDialogFormulaFind As Integer = 64
	Public Const xlDialogFormulaGoto As Integer = 63
	Public Const xlDialogCreateNames As Integer = 62
	Public Const xlDialogDefineName As Integer = 61
	Public Const xlDialogInsert As Integer = 55
	Public Const xlDialogEditDelete As Integer = 54
	Public Const xlDialogPasteSpecial As Integer = 53
	Public Const xlDialogClear As Integer = 52
	Public Const xlDialogColumnWidth As Integer = 47
	Public Const xlDialogCellProtection As Integer = 46
	Public Const xlDialogBorder As Integer = 45
	Public Const xlDialogStyle As Integer = 44
	Public Const xlDialogAlignment As Integer = 43
	Public Const xlDialogFormatNumber As Integer = 42
	Public Const xlDialogTable As Integer = 41
	Public Const xlDialogDataSeries As Integer = 40
	Public Const xlDialogSort As Integer = 39
	Public Const xlDialogDataDelete As Integer = 36
	Public Const xlDialogExtract As Integer = 35
	Public Const xlDialogCalculation As Integer = 32
	Public Const xlDialogProtectDocument As Integer = 28
	Public Const xlDialogDisplay As Integer = 27
	Public Const xlDialogFont As Integer = 26
	Public Const xlDialogSetPrintTitles As Integer = 23
	Public Const xlDialogRun As Integer = 17
	Public Const xlDialogWindowMove As Integer = 14
	Public Const xlDialogWindowSize As Integer = 13
	Public Const xlDialogArrangeAll As Integer = 12
	Public Const xlDialogPrinterSetup As Integer = 9
	''' <summary>
	''' Worked overlap: 8 is xlDialogPrint, and it is also xlVALU, xlTitleBar, xlTableBody,
	''' xlPercentOfTotal, xlPaperA3, xlLowerCaseRowLetter, xlFillYears, xlEPS, xlDBF3, xlColor2,
	''' xlClipboardFormatBIFF and xlCircle. A Select Case that holds two of these names finds the
	''' same number twice, and the first matching Case wins.
	''' </summary>
	Public Const xlDialogPrint As Integer = 8
	Public Const xlDialogPageSetup As Integer = 7
	Public Const xlDialogFileDelete As Integer = 6
	Public Const xlDialogSaveAs As Integer = 5
	Public Const xlDialogOpenLinks As Integer = 2
	''' <summary>
	''' xlDialogOpen ends the dialog block at 1. The value 1 is reused by many later names, such as
	''' xlYes, xlY and xlWorkbook.
	''' </summary>
	Public Const xlDialogOpen As Integer = 1
	''' <summary>
	''' xlZero holds 2, not 0, and shares that value with xlNo and several other names. Don't infer
	''' a value from its name.
	''' </summary>
	Public Const xlZero As Integer = 2
	''' <summary>
	''' xlYes is 1 and xlNo is 2, and both are nonzero. A VB truth test such as If flag Then, or
	''' CBool, is therefore True for both. Compare with = xlYes or = xlNo to tell them apart.
	''' </summary>
	Public Const xlYes As Integer = 1
	''' <summary>
	''' The date and time code names are spread across the file by the alphabetical order, but their
	''' values form one run: xlYearCode 19, xlMonthCode 20, xlDayCode 21, xlHourCode 22,
	''' xlMinuteCode 23, xlSecondCode 24.
	''' </summary>
	Public Const xlYearCode As Integer = 19
	Public Const xlYear As Integer = 4
	Public Const xlY As Integer = 1
	''' <summary>
	''' The negative constants from -4098 to -4171 each occur once in this module, and no positive
	''' constant uses them. Most of them drop by one per name going backward through the alphabet.
	''' xlXYScatter is -4169 and xlWorksheet is -4167, but xlUpward (-4171) and xlDownward (-4170)
	''' break that pattern. Unlike the small positive values, they can sit together as Select Case
	''' labels without colliding.
	''' </summary>
	Public Const xlXYScatter As Integer = -4169
	Public Const xlX As Integer = -4168
	Public Const xlWQ1 As Integer = 34
	Public Const xlWPG As Integer = 3
	Public Const xlWorksheetShort As Integer = 5
	Public Const xlWorksheetCell As Integer = 3
	Public Const xlWorksheet4 As Integer = 1
	''' <summary>
	''' xlWorksheet (-4167) and xlWorksheet4 (1) are separate values despite the shared stem. The
	''' same goes for xlChart (-4109) and xlChart4 (2). A value read from one of these pairs must be
	''' compared against the right member.
	''' </summary>
	Public Const xlWorksheet As Integer = -4167
	Public Const xlWorks2FarEast As Integer = 28
	Public Const xlWorkbookTab As Integer = 6
	Public Const xlWorkbook As Integer = 1
	Public Const xlWMF As Integer = 2
	Public Const xlWKS As Integer = 4
	Public Const xlWK3FM3 As Integer = 32
	Public Const xlWK3 As Integer = 15
	Public Const xlWK1FMT As Integer = 30
	Public Const xlWK1ALL As Integer = 31
	Public Const xlWK1 As Integer = 5
	Public Const xlWJ2WD1 As Integer = 14
	Public Const xlWindows As Integer = 2
	Public Const xlWide As Integer = 3
	Public Const xlWhole As Integer = 1
	Public Const xlWeekdayNameChars As Integer = 31
	Public Const xlWeekday As Integer = 2
	Public Const xlWatchPane As Integer = 11
	Public Const xlVisible As Integer = 12
	Public Const xlVeryHidden As Integer = 2
	Public Const xlVertical As Integer = -4166
	Public Const xlVarP As Integer = -4165
	Public Const xlVar As Integer = -4164
	Public Const xlValues As Integer = -4163
	Public Const xlValue As Integer = 2
	Public Const xlVALU As Integer = 8
	Public Const xlUpward As Integer = -4171
	Public Const xlUpperCaseRowLetter As Integer = 6
	Public Const xlUpperCaseColumnLetter As Integer = 7
	Public Const xlUpdateSubscriber As Integer = 2
	Public Const xlUpdateState As Integer = 1
	''' <summary>
	''' The four direction names are all negative and distinct: xlUp -4162, xlToRight -4161,
	''' xlToLeft -4159 and xlDown -4121. They do not collide with xlTop (-4160) or xlBottom (-4107).
	''' </summary>
	Public Const xlUp As Integer = -4162
	Public Const xlTriangle As Integer = 3
	Public Const xlTransparent As Integer = 2
	Public Const xlToRight As Integer = -4161
	Public Const xlTopToBottom As Integer = 1
	Public Const xlTop As Integer = -4160
	Public Const xlToolbarButton As Integer = 2
	Public Const xlToolbar As Integer = 1
	Public Const xlToLeft As Integer = -4159
	Public Const xlTitleBar As Integer = 8
	Public Const xlTimeSeparator As Integer = 18
	Public Const xlTimeLeadingZero As Integer = 45
	Public Const xlTiled As Integer = 1
	Public Const xlTIF As Integer = 9
	Public Const xlThousandsSeparator As Integer = 4
	Public Const xlThin As Integer = 2
	Public Const xlThick As Integer = 4
	Public Const xlTextWindows As Integer = 20
	Public Const xlTextValues As Integer = 2
	Public Const xlTextPrinter As Integer = 36
	Public Const xlTextMSDOS As Integer = 21
	Public Const xlTextMac As Integer = 19
	Public Const xlTextBox As Integer = 16
	Public Const xlText As Integer = -4158
	Public Const xlTemplate As Integer = 17
	Public Const xlTableBody As Integer = 8
	Public Const xlSyllabary As Integer = 1
	Public Const xlSYLK As Integer = 2
	''' <summary>
	''' The summary names form negative runs: xlSum -4157, xlStDevP -4156, xlStDev -4155 and xlVarP
	''' -4165, xlVar -4164. xlCount is -4112, xlCountNums -4113 and xlAverage -4106. xlMin (-4139)
	''' and xlMax (-4136) are negative too, while xlMinimum and xlMaximum are both 2, so don't swap
	''' the two pairs.
	''' </summary>
	Public Const xlSum As Integer = -4157
	Public Const xlSubtract As Integer = 3
	Public Const xlSubscribers As Integer = 6
	Public Const xlSubscriber As Integer = 2
	Public Const xlStrict As Integer = 2
	Public Const xlStretch As Integer = 1
	Public Const xlStError As Integer = 4
	Public Const xlStDevP As Integer = -4156
	Public Const xlStDev As Integer = -4155
	Public Const xlStar As Integer = 5
	Public Const xlStandardSummary As Integer = 1
	Public Const xlStack As Integer = 2
	Public Const xlSquare As Integer = 1
	Public Const xlSortValues As Integer = 1
	Public Const xlSortLabels As Integer = 2
	Public Const xlSolid As Integer = 1
	Public Const xlSingleQuote As Integer = 2
	Public Const xlSingleAccounting As Integer = 4
	Public Const xlSingle As Integer = 2
	Public Const xlSimple As Integer = -4154
	Public Const xlShowValue As Integer = 2
	Public Const xlShowPercent As Integer = 3
	Public Const xlShowLabelAndPercent As Integer = 5
	Public Const xlShowLabel As Integer = 4
	Public Const xlShort As Integer = 1
	Public Const xlSeries As Integer = 3
	Public Const xlSendPublisher As Integer = 2
	Public Const xlSemiGray75 As Integer = 10
	Public Const xlSemiautomatic As Integer = 2
	Public Const xlSelect As Integer = 3
	Public Const xlSecondCode As Integer = 24
	Public Const xlSecondary As Integer = 2
	Public Const xlScreenSize As Integer = 1
	Public Const xlScreen As Integer = 1
	Public Const xlScale As Integer = 3
	Public Const xlRunningTotal As Integer = 5
	Public Const xlRTF As Integer = 4
	Public Const xlRowThenColumn As Integer = 1
	Public Const xlRowSeparator As Integer = 15
	Public Const xlRows As Integer = 1
	Public Const xlRowItem As Integer = 4
	Public Const xlRowHeader As Integer = -4153
	Public Const xlRowField As Integer = 1
	Public Const xlRoutingInProgress As Integer = 1
	Public Const xlRoutingComplete As Integer = 2
	Public Const xlRightBracket As Integer = 11
	Public Const xlRightBrace As Integer = 13
	Public Const xlRight As Integer = -4152
	Public Const xlRelRowAbsColumn As Integer = 3
	Public Const xlRelative As Integer = 4
	Public Const xlReference As Integer = 4
	Public Const xlReadWrite As Integer = 2
	Public Const xlReadOnly As Integer = 3
	Public Const xlRadar As Integer = -4151
	Public Const xlR1C1 As Integer = -4150
	Public Const xlPublishers As Integer = 5
	Public Const xlPublisher As Integer = 1
	Public Const xlProduct As Integer = -4149
	Public Const xlPrinter As Integer = 2
	Public Const xlPrimary As Integer = 1
	Public Const xlPrevious As Integer = 2
	Public Const xlPowerTalk As Integer = 2
	Public Const xlPower As Integer = 4
	Public Const xlPortrait As Integer = 1
	Public Const xlPolynomial As Integer = 3
	Public Const xlPlusValues As Integer = 2
	Public Const xlPlus As Integer = 9
	Public Const xlPLT As Integer = 12
	Public Const xlPlotArea As Integer = 19
	Public Const xlPlaceholders As Integer = 2
	Public Const xlPivotTable As Integer = -4148
	Public Const xlPie As Integer = 5
	Public Const xlPicture As Integer = -4147
	Public Const xlPICT As Integer = 1
	Public Const xlPIC As Integer = 11
	Public Const xlPercentOfTotal As Integer = 8
	Public Const xlPercentOfRow As Integer = 6
	Public Const xlPercentOfColumn As Integer = 7
	Public Const xlPercentOf As Integer = 3
	Public Const xlPercentDifferenceFrom As Integer = 4
	Public Const xlPercent As Integer = 2
	Public Const xlPCX As Integer = 10
	Public Const xlPCT As Integer = 13
	Public Const xlPart As Integer = 2
	''' <summary>
	''' Paper constants cover every integer from 1 to 41 once each, and xlPaperUser at 256 is the
	''' only one outside that run. A check such as (v &gt;= 1 And v &lt;= 41) Or v = xlPaperUser
	''' accepts exactly the paper values listed here. It also accepts any unrelated constant that
	''' happens to fall in 1 to 41.
	''' </summary>
	Public Const xlPaperUser As Integer = 256
	Public Const xlPaperTabloid As Integer = 3
	Public Const xlPaperStatement As Integer = 6
	Public Const xlPaperQuarto As Integer = 15
	Public Const xlPaperNote As Integer = 18
	Public Const xlPaperLetterSmall As Integer = 2
	Public Const xlPaperLetter As Integer = 1
	Public Const xlPaperLegal As Integer = 5
	Public Const xlPaperLedger As Integer = 4
	Public Const xlPaperFolio As Integer = 14
	Public Const xlPaperFanfoldUS As Integer = 39
	Public Const xlPaperFanfoldStdGerman As Integer = 40
	Public Const xlPaperFanfoldLegalGerman As Integer = 41
	Public Const xlPaperExecutive As Integer = 7
	Public Const xlPaperEsheet As Integer = 26
	Public Const xlPaperEnvelopePersonal As Integer = 38
	Public Const xlPaperEnvelopeMonarch As Integer = 37
	Public Const xlPaperEnvelopeItaly As Integer = 36
	Public Const xlPaperEnvelopeDL As Integer = 27
	Public Const xlPaperEnvelopeC65 As Integer = 32
	Public Const xlPaperEnvelopeC6 As Integer = 31
	Public Const xlPaperEnvelopeC5 As Integer = 28
	Public Const xlPaperEnvelopeC4 As Integer = 30
	Public Const xlPaperEnvelopeC3 As Integer = 29
	Public Const xlPaperEnvelopeB6 As Integer = 35
	Public Const xlPaperEnvelopeB5 As Integer = 34
	Public Const xlPaperEnvelopeB4 As Integer = 33
	Public Const xlPaperEnvelope9 As Integer = 19
	Public Const xlPaperEnvelope14 As Integer = 23
	Public Const xlPaperEnvelope12 As Integer = 22
	Public Const xlPaperEnvelope11 As Integer = 21
	Public Const xlPaperEnvelope10 As Integer = 20
	Public Const xlPaperDsheet As Integer = 25
	Public Const xlPaperCsheet As Integer = 24
	Public Const xlPaperB5 As Integer = 13
	Public Const xlPaperB4 As Integer = 12
	Public Const xlPaperA5 As Integer = 11
	Public Const xlPaperA4Small As Integer = 10
	Public Const xlPaperA4 As Integer = 9
	Public Const xlPaperA3 As Integer = 8
	Public Const xlPaper11x17 As Integer = 17
	Public Const xlPaper10x14 As Integer = 16
	Public Const xlPageItem As Integer = 6
	Public Const xlPageHeader As Integer = 2
	Public Const xlPageField As Integer = 3
	''' <summary>
	''' xlOverThenDown (2) and xlDownThenOver (1) are a pair. So are xlRowThenColumn (1) and
	''' xlColumnThenRow (2), and xlByRows (1) and xlByColumns (2). Each pair uses 1 and 2, so the
	''' numbers from different pairs are interchangeable and only the names show which setting is
	''' meant.
	''' </summary>
	Public Const xlOverThenDown As Integer = 2
	Public Const xlOutside As Integer = 3
	Public Const xlOr As Integer = 2
	Public Const xlOpenSource As Integer = 3
	Public Const xlOpen As Integer = 2
	Public Const xlOpaque As Integer = 3
	Public Const xlOneAfterAnother As Integer = 1
	Public Const xlOn As Integer = 1
	Public Const xlOLELinks As Integer = 2
	''' <summary>
	''' Several constants here equal 0: xlOLELink, xlNotYetRouted, xlNoMailSystem, xlHidden,
	''' xlGuess, xlFirst, xlFillDefault, xlDisabled, xlBuiltIn, xlClipboardFormatText and xlAbove.
	''' An Integer variable that was declared but never assigned is 0 in VB. It therefore already
	''' equals all of these, so a test against one of them can't tell an unset variable from a
	''' chosen value.
	''' </summary>
	Public Const xlOLELink As Integer = 0
	Public Const xlOLEEmbed As Integer = 1
	''' <summary>
	''' xlOff is -4146 but xlOn is 1. Negating or flipping one does not give the other, so toggling
	''' must assign the named value.
	''' </summary>
	Public Const xlOff As Integer = -4146
	Public Const xlNumbers As Integer = 1
	Public Const xlNumber As Integer = -4145
	Public Const xlNotYetRouted As Integer = 0
	Public Const xlNotPlotted As Integer = 1
	Public Const xlNotes As Integer = -4144
	Public Const xlNormal As Integer = -4143
	Public Const xlNonEnglishFunctions As Integer = 34
	''' <summary>
	''' xlNone (-4142) and xlNo (2) are unrelated values despite the similar names. xlNormal is the
	''' neighbouring -4143, so a slip between these names compiles cleanly and just passes a
	''' different number.
	''' </summary>
	Public Const xlNone As Integer = -4142
	Public Const xlNoncurrencyDigits As Integer = 29
	Public Const xlNoMailSystem As Integer = 0
	Public Const xlNoDocuments As Integer = 3
	Public Const xlNoCap As Integer = 2
	Public Const xlNo As Integer = 2
	Public Const xlNextToAxis As Integer = 4
	Public Const xlNext As Integer = 1
	Public Const xlNarrow As Integer = 1
	Public Const xlMultiply As Integer = 4
	Public Const xlMSDOS As Integer = 3
	Public Const xlMovingAvg As Integer = 6
	Public Const xlMoveAndSize As Integer = 1
	Public Const xlMove As Integer = 2
	Public Const xlMonthNameChars As Integer = 30
	Public Const xlMonthLeadingZero As Integer = 41
	Public Const xlMonthCode As Integer = 20
	Public Const xlMonth As Integer = 3
	Public Const xlModule As Integer = -4141
	Public Const xlMixed As Integer = 2
	Public Const xlMinuteCode As Integer = 23
	Public Const xlMinusValues As Integer = 3
	Public Const xlMinimum As Integer = 2
	Public Const xlMinimized As Integer = -4140
	Public Const xlMin As Integer = -4139
	Public Const xlMicrosoftWord As Integer = 1
	Public Const xlMicrosoftSchedulePlus As Integer = 7
	Public Const xlMicrosoftProject As Integer = 6
	Public Const xlMicrosoftPowerPoint As Integer = 2
	Public Const xlMicrosoftMail As Integer = 3
	Public Const xlMicrosoftFoxPro As Integer = 5
	Public Const xlMicrosoftAccess As Integer = 4
	Public Const xlMetric As Integer = 35
	Public Const xlMedium As Integer = -4138
	Public Const xlMDY As Integer = 44
	Public Const xlMaximum As Integer = 2
	Public Const xlMaximized As Integer = -4137
	Public Const xlMax As Integer = -4136
	Public Const xlMAPI As Integer = 1
	Public Const xlManualUpdate As Integer = 5
	Public Const xlManual As Integer = -4135
	Public Const xlMacrosheetCell As Integer = 7
	Public Const xlMacintosh As Integer = 1
	Public Const xlLowerCaseRowLetter As Integer = 8
	Public Const xlLowerCaseColumnLetter As Integer = 9
	''' <summary>
	''' xlLow (-4134) and xlHigh (-4127) are negative, while xlLong (3) and xlShort (1) in the same
	''' stretch are small positives. Code that sorts or compares these by size gets an order
	''' unrelated to their meaning.
	''' </summary>
	Public Const xlLow As Integer = -4134
	Public Const xlLotusHelp As Integer = 2
	Public Const xlLong As Integer = 3
	Public Const xlLogical As Integer = 4
	Public Const xlLogarithmic As Integer = -4133
	Public Const xlLocalFormat2 As Integer = 16
	''' <summary>
	''' xlLocalFormat1 and xlLocalFormat2 take 15 and 16. Together with the Classic, Accounting,
	''' Color, List and 3DEffects names elsewhere in the file, they fill 1 to 17 with no two of
	''' those names sharing a number.
	''' </summary>
	Public Const xlLocalFormat1 As Integer = 15
	Public Const xlListSeparator As Integer = 5
	Public Const xlList3 As Integer = 12
	Public Const xlList2 As Integer = 11
	Public Const xlList1 As Integer = 10
	Public Const xlLinearTrend As Integer = 9
	Public Const xlLinear As Integer = -4132
	Public Const xlLine As Integer = 4
	Public Const xlLightVertical As Integer = 12
	Public Const xlLightUp As Integer = 14
	Public Const xlLightHorizontal As Integer = 11
	Public Const xlLightDown As Integer = 13
	Public Const xlLegend As Integer = 24
	Public Const xlLeftToRight As Integer = 2
	Public Const xlLeftBracket As Integer = 10
	Public Const xlLeftBrace As Integer = 12
	Public Const xlLeft As Integer = -4131
	Public Const xlLastCell As Integer = 11
	Public Const xlLast As Integer = 1
	Public Const xlLandscape As Integer = 2
	Public Const xlJustify As Integer = -4130
	Public Const xlIntlMacro As Integer = 25
	Public Const xlIntlAddIn As Integer = 26
	Public Const xlInterrupt As Integer = 1
	Public Const xlInterpolated As Integer = 3
	Public Const xlInteger As Integer = 2
	Public Const xlInside As Integer = 2
	Public Const xlInfo As Integer = -4129
	Public Const xlIndex As Integer = 9
	Public Const xlImmediatePane As Integer = 12
	Public Const xlIcons As Integer = 1
	Public Const xlHourCode As Integer = 22
	Public Const xlHorizontal As Integer = -4128
	Public Const xlHigh As Integer = -4127
	Public Const xlHide As Integer = 3
	Public Const xlHidden As Integer = 0
	Public Const xlHGL As Integer = 6
	Public Const xlHairline As Integer = 1
	Public Const xlGuess As Integer = 0
	Public Const xlGrowthTrend As Integer = 10
	Public Const xlGrowth As Integer = 2
	Public Const xlGridline As Integer = 22
	Public Const xlGrid As Integer = 15
	Public Const xlGray8 As Integer = 18
	Public Const xlGray75 As Integer = -4126
	Public Const xlGray50 As Integer = -4125
	Public Const xlGray25 As Integer = -4124
	Public Const xlGray16 As Integer = 17
	Public Const xlGeneralFormatName As Integer = 26
	Public Const xlGeneral As Integer = 1
	Public Const xlFunction As Integer = 1
	Public Const xlFullPage As Integer = 3
	Public Const xlFreeFloating As Integer = 3
	Public Const xlFormulas As Integer = -4123
	Public Const xlFormula As Integer = 5
	Public Const xlFormats As Integer = -4122
	Public Const xlFloor As Integer = 23
	Public Const xlFloating As Integer = 5
	Public Const xlFixedWidth As Integer = 2
	Public Const xlFixedValue As Integer = 1
	Public Const xlFitToPage As Integer = 2
	Public Const xlFirst As Integer = 0
	Public Const xlFilterInPlace As Integer = 1
	Public Const xlFilterCopy As Integer = 2
	''' <summary>
	''' The fill names run 0 through 8 in this order: xlFillDefault, xlFillCopy, xlFillSeries,
	''' xlFillFormats, xlFillValues, xlFillDays, xlFillWeekdays, xlFillMonths, xlFillYears.
	''' xlLinearTrend (9) and xlGrowthTrend (10) carry the run on, although their names sort
	''' elsewhere.
	''' </summary>
	Public Const xlFillYears As Integer = 8
	Public Const xlFillWeekdays As Integer = 6
	Public Const xlFillValues As Integer = 4
	Public Const xlFillSeries As Integer = 2
	Public Const xlFillMonths As Integer = 7
	Public Const xlFillFormats As Integer = 3
	Public Const xlFillDefault As Integer = 0
	Public Const xlFillDays As Integer = 5
	Public Const xlFillCopy As Integer = 1
	Public Const xlFill As Integer = 5
	Public Const xlExternal As Integer = 2
	Public Const xlExtended As Integer = 2
	Public Const xlExponential As Integer = 5
	Public Const xlExcelMenus As Integer = 1
	Public Const xlExcelLinks As Integer = 1
	''' <summary>
	''' The file format names mix small and large numbers with no order by format family. For
	''' example, xlExcel2 is 16, xlExcel3 29, xlExcel4 33 and xlExcel4Workbook 35, while
	''' xlExcel4MacroSheet is 3. Look up the constant by name rather than by position.
	''' </summary>
	Public Const xlExcel4Workbook As Integer = 35
	Public Const xlExcel4MacroSheet As Integer = 3
	Public Const xlExcel4IntlMacroSheet As Integer = 4
	Public Const xlExcel4 As Integer = 33
	Public Const xlExcel3 As Integer = 29
	Public Const xlExcel2FarEast As Integer = 27
	Public Const xlExcel2 As Integer = 16
	''' <summary>
	''' The seven xlErr names are the only constants above 478: xlErrNull 2000, xlErrDiv0 2007,
	''' xlErrValue 2015, xlErrRef 2023, xlErrName 2029, xlErrNum 2036, xlErrNA 2042. They are not
	''' evenly spaced, so a test like v &gt;= 2000 And v &lt;= 2042 also admits numbers that match
	''' none of them. Compare against each name.
	''' </summary>
	Public Const xlErrValue As Integer = 2015
	Public Const xlErrRef As Integer = 2023
	''' <summary>
	''' xlErrors is 16, far from the xlErr run at 2000 to 2042. It shares 16 with xlExcel2,
	''' xlLocalFormat2, xlPaper10x14, xlTextBox, xlCrissCross, xlClipboardFormatTable and
	''' xlAlternateArraySeparator.
	''' </summary>
	Public Const xlErrors As Integer = 16
	Public Const xlErrorHandler As Integer = 2
	Public Const xlErrNum As Integer = 2036
	Public Const xlErrNull As Integer = 2000
	Public Const xlErrName As Integer = 2029
	Public Const xlErrNA As Integer = 2042
	Public Const xlErrDiv0 As Integer = 2007
	Public Const xlEPS As Integer = 8
	Public Const xlEntireChart As Integer = 20
	Public Const xlEditionDate As Integer = 2
	Public Const xlDXF As Integer = 5
	Public Const xlDRW As Integer = 4
	Public Const xlDrawingObject As Integer = 14
	Public Const xlDownward As Integer = -4170
	Public Const xlDownThenOver As Integer = 1
	Public Const xlDown As Integer = -4121
	Public Const xlDoughnut As Integer = -4120
	Public Const xlDoubleQuote As Integer = 1
	Public Const xlDoubleOpen As Integer = 4
	Public Const xlDoubleClosed As Integer = 5
	Public Const xlDoubleAccounting As Integer = 5
	Public Const xlDouble As Integer = -4119
	Public Const xlDot As Integer = -4118
	Public Const xlDivide As Integer = 5
	Public Const xlDistributed As Integer = -4117
	Public Const xlDisabled As Integer = 0
	Public Const xlDirect As Integer = 1
	Public Const xlDifferenceFrom As Integer = 2
	Public Const xlDIF As Integer = 9
	Public Const xlDiamond As Integer = 2
	Public Const xlDialogSheet As Integer = -4116
	Public Const xlDesktop As Integer = 9
	Public Const xlDescending As Integer = 2
	Public Const xlDelimited As Integer = 1
	''' <summary>
	''' xlDefaultAutoFormat is -1, the only negative value outside the -4098 to -4171 run. With
	''' Option Strict Off a Boolean True converts implicitly to the Integer -1. A True passed where
	''' this constant is expected therefore matches it instead of failing to compile.
	''' </summary>
	Public Const xlDefaultAutoFormat As Integer = -1
	Public Const xlDecimalSeparator As Integer = 3
	Public Const xlDebugCodePane As Integer = 13
	Public Const xlDBF4 As Integer = 11
	Public Const xlDBF3 As Integer = 8
	Public Const xlDBF2 As Integer = 7
	Public Const xlDayLeadingZero As Integer = 42
	Public Const xlDayCode As Integer = 21
	Public Const xlDay As Integer = 1
	Public Const xlDateSeparator As Integer = 17
	Public Const xlDateOrder As Integer = 32
	''' <summary>
	''' xlDate, xlDay, xlMonth and xlYear take 2, 1, 3 and 4, separate from the 19 to 24 date code
	''' run and from xlDateOrder (32). Code switching on one of these families must not assume the
	''' other family's numbers.
	''' </summary>
	Public Const xlDate As Integer = 2
	Public Const xlDataItem As Integer = 7
	Public Const xlDataHeader As Integer = 3
	Public Const xlDataField As Integer = 4
	Public Const xlDatabase As Integer = 1
	Public Const xlDashDotDot As Integer = 5
	Public Const xlDashDot As Integer = 4
	Public Const xlDash As Integer = -4115
	Public Const xlCut As Integer = 2
	Public Const xlCustom As Integer = -4114
	Public Const xlCurrencyTrailingZeros As Integer = 39
	Public Const xlCurrencySpaceBefore As Integer = 36
	Public Const xlCurrencyNegative As Integer = 28
	Public Const xlCurrencyMinusSign As Integer = 38
	Public Const xlCurrencyLeadingZeros As Integer = 40
	Public Const xlCurrencyDigits As Integer = 27
	Public Const xlCurrencyCode As Integer = 25
	Public Const xlCurrencyBefore As Integer = 37
	Public Const xlCSVWindows As Integer = 23
	''' <summary>
	''' The CSV variants are not adjacent in value: xlCSV 6, xlCSVMac 22, xlCSVWindows 23,
	''' xlCSVMSDOS 24. The text variants are also spread out: xlTextMac 19, xlTextWindows 20,
	''' xlTextMSDOS 21, xlTextPrinter 36.
	''' </summary>
	Public Const xlCSVMSDOS As Integer = 24
	Public Const xlCSVMac As Integer = 22
	Public Const xlCSV As Integer = 6
	Public Const xlCross As Integer = 4
	Public Const xlCrissCross As Integer = 16
	Public Const xlCountrySetting As Integer = 2
	Public Const xlCountryCode As Integer = 1
	Public Const xlCountNums As Integer = -4113
	Public Const xlCount As Integer = -4112
	Public Const xlCorner As Integer = 2
	Public Const xlCopy As Integer = 1
	Public Const xlContinuous As Integer = 1
	Public Const xlContents As Integer = 2
	Public Const xlConstants As Integer = 2
	Public Const xlConsolidation As Integer = 3
	Public Const xlCommand As Integer = 2
	Public Const xlCombination As Integer = -4111
	Public Const xlColumnThenRow As Integer = 2
	Public Const xlColumnSeparator As Integer = 14
	Public Const xlColumns As Integer = 2
	Public Const xlColumnItem As Integer = 5
	Public Const xlColumnHeader As Integer = -4110
	Public Const xlColumnField As Integer = 2
	Public Const xlColumn As Integer = 3
	Public Const xlColor3 As Integer = 9
	Public Const xlColor2 As Integer = 8
	Public Const xlColor1 As Integer = 7
	Public Const xlCodePage As Integer = 2
	Public Const xlClosed As Integer = 3
	''' <summary>
	''' The xlClipboardFormat names cover every integer from 0 to 32 exactly once. A loop from 0 to
	''' 32 therefore meets one of them on each step, which the dialog block above does not allow.
	''' </summary>
	Public Const xlClipboardFormatWK1 As Integer = 10
	Public Const xlClipboardFormatVALU As Integer = 1
	Public Const xlClipboardFormatToolFacePICT As Integer = 26
	Public Const xlClipboardFormatToolFace As Integer = 25
	Public Const xlClipboardFormatText As Integer = 0
	Public Const xlClipboardFormatTable As Integer = 16
	Public Const xlClipboardFormatSYLK As Integer = 6
	Public Const xlClipboardFormatStandardScale As Integer = 27
	Public Const xlClipboardFormatStandardFont As Integer = 28
	Public Const xlClipboardFormatScreenPICT As Integer = 29
	Public Const xlClipboardFormatRTF As Integer = 7
	Public Const xlClipboardFormatPrintPICT As Integer = 3
	Public Const xlClipboardFormatPICT As Integer = 2
	Public Const xlClipboardFormatOwnerLink As Integer = 17
	Public Const xlClipboardFormatObjectLink As Integer = 19
	Public Const xlClipboardFormatObjectDesc As Integer = 31
	Public Const xlClipboardFormatNative As Integer = 14
	Public Const xlClipboardFormatMovie As Integer = 24
	Public Const xlClipboardFormatLinkSourceDesc As Integer = 32
	Public Const xlClipboardFormatLinkSource As Integer = 23
	Public Const xlClipboardFormatLink As Integer = 11
	Public Const xlClipboardFormatEmbedSource As Integer = 22
	Public Const xlClipboardFormatEmbeddedObject As Integer = 21
	Public Const xlClipboardFormatDspText As Integer = 12
	Public Const xlClipboardFormatDIF As Integer = 4
	Public Const xlClipboardFormatCSV As Integer = 5
	Public Const xlClipboardFormatCGM As Integer = 13
	Public Const xlClipboardFormatBitmap As Integer = 9
	Public Const xlClipboardFormatBinary As Integer = 15
	Public Const xlClipboardFormatBIFF4 As Integer = 30
	Public Const xlClipboardFormatBIFF3 As Integer = 20
	Public Const xlClipboardFormatBIFF2 As Integer = 18
	Public Const xlClipboardFormatBIFF As Integer = 8
	''' <summary>
	''' xlClipboard (3) is not part of the xlClipboardFormat series. It has the same number as
	''' xlClipboardFormatPrintPICT, which only makes the mix-up harder to notice.
	''' </summary>
	Public Const xlClipboard As Integer = 3
	Public Const xlClassic3 As Integer = 3
	Public Const xlClassic2 As Integer = 2
	''' <summary>
	''' The three Classic names take 1 to 3, the Accounting1 to Accounting3 names take 4 to 6, and
	''' xlAccounting4 jumps to 17. The Accounting names are not a contiguous range.
	''' </summary>
	Public Const xlClassic1 As Integer = 1
	Public Const xlCircle As Integer = 8
	Public Const xlChronological As Integer = 3
	Public Const xlChecker As Integer = 9
	Public Const xlChartTitles As Integer = 18
	Public Const xlChartShort As Integer = 6
	Public Const xlChartSeries As Integer = 17
	Public Const xlChartInPlace As Integer = 4
	Public Const xlChartAsWindow As Integer = 5
	Public Const xlChart4 As Integer = 2
	Public Const xlChart As Integer = -4109
	Public Const xlChangeAttributes As Integer = 6
	Public Const xlCGM As Integer = 7
	Public Const xlCenterAcrossSelection As Integer = 7
	Public Const xlCenter As Integer = -4108
	Public Const xlCategory As Integer = 1
	Public Const xlCascade As Integer = 7
	Public Const xlCap As Integer = 1
	Public Const xlCancel As Integer = 1
	Public Const xlByRows As Integer = 1
	Public Const xlByColumns As Integer = 2
	Public Const xlButton As Integer = 15
	Public Const xlBuiltIn As Integer = 0
	Public Const xlBottom As Integer = -4107
	Public Const xlBoth As Integer = 1
	Public Const xlBMP As Integer = 1
	Public Const xlBlanks As Integer = 4
	Public Const xlBitmap As Integer = 2
	Public Const xlBIFF As Integer = 2
	Public Const xlBelow As Integer = 1
	Public Const xlBar As Integer = 2
	Public Const xlAxis As Integer = 21
	Public Const xlAverage As Integer = -4106
	Public Const xlAutoOpen As Integer = 1
	Public Const xlAutomaticUpdate As Integer = 4
	Public Const xlAutomatic As Integer = -4105
	Public Const xlAutoFill As Integer = 4
	Public Const xlAutoDeactivate As Integer = 4
	Public Const xlAutoClose As Integer = 2
	Public Const xlAutoActivate As Integer = 3
	Public Const xlAscending As Integer = 1
	Public Const xlArea As Integer = 1
	Public Const xlAnd As Integer = 1
	Public Const xlAlternateArraySeparator As Integer = 16
	Public Const xlAllAtOnce As Integer = 2
	Public Const xlAll As Integer = -4104
	Public Const xlAddIn As Integer = 18
	Public Const xlAdd As Integer = 2
	Public Const xlAccounting4 As Integer = 17
	Public Const xlAccounting3 As Integer = 6
	Public Const xlAccounting2 As Integer = 5
	Public Const xlAccounting1 As Integer = 4
	Public Const xlAbsRowRelColumn As Integer = 2
	Public Const xlAbsolute As Integer = 1
	''' <summary>
	''' xlAbove is 0 and xlBelow is 1, so xlAbove matches an unassigned Integer, as described for
	''' the zero-valued constants above.
	''' </summary>
	Public Const xlAbove As Integer = 0
	Public Const xlA1 As Integer = 1
	Public Const xl4DigitYears As Integer = 43
	''' <summary>
	''' The xl3D names finish the negative run at -4098 (xl3DArea) to -4103 (xl3DSurface).
	''' xl3DEffects1 and xl3DEffects2 sit among them but are the small positives 13 and 14.
	''' </summary>
	Public Const xl3DSurface As Integer = -4103
	Public Const xl3DPie As Integer = -4102
	Public Const xl3DLine As Integer = -4101
	Public Const xl3DEffects2 As Integer = 14
	Public Const xl3DEffects1 As Integer = 13
	Public Const xl3DColumn As Integer = -4100
	Public Const xl3DBar As Integer = -4099
	Public Const xl3DArea As Integer = -4098
	''' <summary>
	''' xl24HourClock (33) ends the file and shares 33 with xlExcel4 and xlPaperEnvelopeB4. New
	''' constants can be added anywhere inside the module. Keeping the name order makes duplicates
	''' easier to spot, since the compiler rejects a repeated name but accepts a repeated value.
	''' </summary>
	Public Const xl24HourClock As Integer = 33
End Module
