''' <summary>
''' Holds the program's shared state as public module-level fields: counters, flags, file and folder
''' paths under the application's Database folder, and many fixed-size arrays that other code fills
''' and reads. A VB Module's members are shared and can be used unqualified anywhere in the project,
''' so every reader and writer works on one copy, and values persist across forms and calls until
''' some code overwrites them. The field initializers, including the path strings and the array
''' allocations, run once before the module is first used. Arrays are created at full size then,
''' with String elements starting as Nothing and numeric ones as 0.
''' </summary>
Module mdlPublic
    ''' <summary>
    ''' Each number in parentheses is the upper index, not the count, so each of these four String
    ''' arrays has 500,001 slots (0 through 500000). The single As clause makes all four String, and
    ''' every slot is Nothing until assigned.
    ''' </summary>
    Public BothLast_PBA(500000), BothLast_PBA_Top(500000), BothLastA(500000), BothLastA_Top(500000) As String
    Public BothLastADynamic As Boolean = False
    Public Splash_Load As Boolean
    ''' <summary>
    ''' All three are Integer and start at zero, so each can count up to 2,147,483,647.
    ''' </summary>
    Public Calculate_LessThan50 As Integer = 0, Calculate_Over20 As Integer = 0, Calculate_Over25 As Integer = 0
    Public ChkAllBoxState As Integer = 0
    ''' <summary>
    ''' This field and filterFile below hold digits as text, so any comparison against them is a
    ''' string comparison rather than a numeric one.
    ''' </summary>
    Public SaveFilterFile As String = "0"
    ''' <summary>
    ''' Each of these three arrays has 29 slots (0 to 28), and every slot is Nothing until code
    ''' stores a New List in it. Calling Add on a slot that was never assigned throws
    ''' NullReferenceException.
    ''' </summary>
    Public sAR(28) As List(Of String), sARc(28) As List(Of Integer), sARp(28) As List(Of String)
    ''' <summary>
    ''' The single As clause makes all eight arrays String. The first three have 101 slots each, and
    ''' fpo through fipo have 100,001 each.
    ''' </summary>
    Public FirstPairNumber(100), SecondPairNumber(100), saRPC(100), fpo(100000), spo(100000), tpo(100000), frpo(100000), fipo(100000) As String
    Public CountTotal As Long = 0
    ''' <summary>
    ''' This is Integer, unlike the Long CountTotal above. Storing a Long larger than 2,147,483,647
    ''' here raises OverflowException under VB's default overflow checking.
    ''' </summary>
    Public CountTotalPrevious As Integer = 0
    ''' <summary>
    ''' All four are Long, so these counters can exceed the Integer limit that applies to most other
    ''' counters in this module.
    ''' </summary>
    Public CountTotalStats As Long = 0, CountTotal15 As Long = 0, countTotal15T As Long = 0, CountTotalPatterns As Long = 0
    ''' <summary>
    ''' Holds 251 Integer slots, indexes 0 to 250, all starting at 0.
    ''' </summary>
    Public CountTotalTMSkip(250) As Integer
    ''' <summary>
    ''' Each of the four Integer arrays has 30 slots, indexes 0 to 29.
    ''' </summary>
    Public AnswerAMin(29), AnswerBMin(29), AnswerAMax(29), AnswerBMax(29) As Integer
    ''' <summary>
    ''' Has 366 slots, indexes 0 to 365, the same size as the Hot, Cold and Hot_Cold_Neutral arrays
    ''' below.
    ''' </summary>
    Public CPB_Numbers(365) As String
    Public Analyze As String
    Public Database_Updated As Boolean = False
    Public DatabaseTotalTxt As String
    Public RunFilter As Boolean
    ''' <summary>
    ''' The one As clause makes all three Integer, and each starts at 0.
    ''' </summary>
    Public End_Total, Start_Total, Calculate_Total As Integer
    Public FileDel As String
    Public FileSavePath As String
    ''' <summary>
    ''' FileNumber has no initializer, but as an Integer it still starts at 0 like the others on
    ''' this line.
    ''' </summary>
    Public FileLength As Integer = 0, FileLengthP As Integer = 0, FileLengthStats As Integer = 0, PatternLen As Integer = 0, FileNumber As Integer
    Public filterFile As String = "1"
    Public Filter1Run As Boolean = False
    Public Stats_Updated As Boolean
    ''' <summary>
    ''' Holds a bare file name, not a path, so it must be joined to a folder before use. It matches
    ''' the file name at the end of CKF and the starting value of PBCompareFile.
    ''' </summary>
    Public FilterFilePrevious As String = "PB_Drawings_Compare.txt"
    Public FilterFileSave As String
    Public FilterNumber As Integer = 0
    Public FilterRunNumber As String
    Public FilterResumeClicked As Boolean = False
    Public username, latestVersion As String
    ''' <summary>
    ''' The string is built once, when the module initializes, from the folder holding the
    ''' executable, using forward slashes. CKFT on the next line differs from it only by the _Top
    ''' suffix.
    ''' </summary>
    Public CKF As String = My.Application.Info.DirectoryPath & "/Database/PB_Drawings_Compare.txt"
    Public CKFT As String = My.Application.Info.DirectoryPath & "/Database/PB_Drawings_Compare_Top.txt"
    Public FirstLast_PBA(500000), FirstLastA(500000), FirstLastA_Top(500000) As String
    ''' <summary>
    ''' Each of the five Integer arrays has 172 slots, indexes 0 to 171.
    ''' </summary>
    Public FirstNumberTotal(171), SecondNumberTotal(171), ThirdNumberTotal(171), ForthNumberTotal(171), FifthNumberTotal(171) As Integer
    Public Fnm As Integer
    ''' <summary>
    ''' Five String arrays of 366 slots each. The two lines below follow the same 0 to 365 layout.
    ''' </summary>
    Public Hot_Cold_Neutral1(365), Hot_Cold_Neutral2(365), Hot_Cold_Neutral3(365), Hot_Cold_Neutral4(365), Hot_Cold_Neutral5(365) As String
    Public Hot_Numbers_All(365), Hot_Numbers1(365), Hot_Numbers2(365), Hot_Numbers3(365), Hot_Numbers4(365), Hot_Numbers5(365) As String
    Public Hot_NumbersPP As Integer = 0
    ''' <summary>
    ''' Has 41 slots, indexes 0 to 40.
    ''' </summary>
    Public HotColdA(40) As String
    Public Cold_Numbers_All(365), Cold_Numbers1(365), Cold_Numbers2(365), Cold_Numbers3(365), Cold_Numbers4(365), Cold_Numbers5(365) As String
    ''' <summary>
    ''' All fifteen are Integer because they share one As clause, and each starts at 0.
    ''' </summary>
    Public Hot1, Hot2, Hot3, Hot4, Hot5, Cold1, Cold2, Cold3, Cold4, Cold5, Nut1, Nut2, Nut3, Nut4, Nut5 As Integer
    Public HPB_Numbers(365) As String
    Public i_PreviousBT, i_PreviousT As Integer
    Public iTab As Integer = 0
    Public LineCount_TestMode As Long = 0
    Public MissingDB As Integer
    Public Next_File As Boolean = False, NextFilterRun As Boolean = False
    Public FilterN(30) As Integer
    ''' <summary>
    ''' Each has 72 slots, indexes 0 to 71.
    ''' </summary>
    Public NumberPrec1(71), NumberPrec2(71), NumberPrec3(71), NumberPrec4(71), NumberPrec5(71) As Integer
    ''' <summary>
    ''' The arrays with a bound of 1000000 hold 1,000,001 slots each and are allocated as soon as
    ''' the module initializes. A String array of that size takes about 8 MB of references in a
    ''' 64-bit process before any string is stored, and an Integer array takes about 4 MB.
    ''' </summary>
    Public PairFirstTwo(1000000) As String, PairFirstTwoCount(100000) As Integer, PairForthTwo(1000000) As String, PairForthTwoCount(1000000) As Integer
    Public PairSecondTwo(100000) As String, PairSecondTwoCount(1000000) As Integer, PairThirdTwo(1000000) As String, PairThirdTwoCount(1000000) As Integer
    Public Path As String = String.Format("{0}/Database/Filters/", My.Application.Info.DirectoryPath)
    ''' <summary>
    ''' This is the parent folder of Path, and it is also the folder that CKF and CKFT point into.
    ''' </summary>
    Public PathTest As String = String.Format("{0}/Database/", My.Application.Info.DirectoryPath)
    Public PB_DgV(1000000) As String
    ''' <summary>
    ''' pBAverageActual has suffixes 1, 2, 3 and 5 but no 4, while pBAverageEach has all five. Every
    ''' array here has 72 String slots.
    ''' </summary>
    Public pBAverageActual1(71), pBAverageActual2(71), pBAverageActual3(71), pBAverageActual5(71), pBAverageEach1(71), pBAverageEach2(71), pBAverageEach3(71), pBAverageEach4(71), pBAverageEach5(71) As String
    Public PBCompareFile As String = "PB_Drawings_Compare.txt"
    Public PBFS_hr, PBFS_min, PBFS_sec, PBFS_day As Integer
    Public PoDraw1 As String
    ''' <summary>
    ''' Five String arrays of 101 slots each.
    ''' </summary>
    Public ProbAverage1X(100), ProbAverage2X(100), ProbAverage3X(100), ProbAverage4X(100), ProbAverage5X(100) As String
    Public Remain_Time As Integer = 0
    Public ResultsSave As Integer = 0
    ''' <summary>
    ''' Holds 1,001 Booleans, indexes 0 to 1000, all starting as False.
    ''' </summary>
    Public Save1(1000) As Boolean
    Public SavePlace As Integer = 0
    Public SecondLast_PBA(500000), SecondLastA(500000), SecondLastA_Top(500000) As String
    ''' <summary>
    ''' Four Integer counters, each starting at 0.
    ''' </summary>
    Public Skip_Total As Integer = 0, Skip_Total_TM As Integer = 0, Start_Total_FNM As Integer = 0, Start_Total_FT As Integer = 0
    Public TabStats_Updated As Boolean = False, Test_Mode As Boolean = False
    ''' <summary>
    ''' Holds 501 Integer slots, all zero at start.
    ''' </summary>
    Public TestModeAF(500) As Integer
    Public TestModeiCount As Integer = 0, TestModeiCount_T As Integer = 0
    Public WB1_DgV(1000000), WB2_DgV(1000000), WB3_DgV(1000000), WB4_DgV(1000000), WB5_DgV(1000000) As String
    ''' <summary>
    ''' Both are Integer arrays of 1,000,001 slots. Each takes about 4 MB, and all elements start at
    ''' zero.
    ''' </summary>
    Public Win_Total_DG(1000000), Win_Total_PowerP_DG(1000000) As Integer
    Public WODraw1, WODraw2, WODraw3, WODraw4, WODraw5 As String
    ''' <summary>
    ''' These short names are public to the whole project. A procedure that uses one without
    ''' declaring its own local reads and writes this shared copy, while a local of the same name
    ''' hides it inside that procedure. For example, a For loop on i that calls another procedure
    ''' which also loops on the shared i will find its own counter changed when the call returns.
    ''' </summary>
    Public x_Count As Integer = 0, x As Integer = 0, xx As Integer = 0, xc As Integer = 0, y As Integer = 0, z As Integer = 0, n As Integer = 0, x_Total As Integer = 0, xy As Integer = 0, i As Integer = 0
    ''' <summary>
    ''' All six are Integer and start at 0.
    ''' </summary>
    Public N1L As Integer = 0, N2L As Integer = 0, N3L As Integer = 0, N4L As Integer = 0, N5L As Integer = 0, k As Integer = 0
    ''' <summary>
    ''' Holds 31 String slots, indexes 0 to 30.
    ''' </summary>
    Public SATM(30) As String
    Public AutoSetA As Boolean = False, ASAF As Boolean = False, SALoad As Boolean = False
    ''' <summary>
    ''' Twenty-nine String arrays of 100,001 slots each. That is about 2.9 million references,
    ''' roughly 23 MB in a 64-bit process (29 × 100,001 × 8 bytes), allocated at module
    ''' initialization.
    ''' </summary>
    Public saTMAA1(100000), saTMAA2(100000), saTMAA3(100000), saTMAA4(100000), saTMAA5(100000), saTMAA6(100000), saTMAA7(100000), saTMAA8(100000), saTMAA9(100000), saTMAA10(100000), saTMAA11(100000), saTMAA12(100000), saTMAA13(100000), saTMAA14(100000), saTMAA15(100000), saTMAA16(100000), saTMAA17(100000), saTMAA18(100000), saTMAA19(100000), saTMAA20(100000), saTMAA21(100000), saTMAA22(100000), saTMAA23(100000), saTMAA24(100000), saTMAA25(100000), saTMAA26(100000), saTMAA27(100000), saTMAA28(100000), saTMAA29(100000) As String
    ''' <summary>
    ''' This line and the twenty-nine-array lines that follow each give 10,001 slots per array,
    ''' indexes 0 to 10000.
    ''' </summary>
    Public ATMAA1(10000), ATMAA2(10000), ATMAA3(10000), ATMAA4(10000), ATMAA5(10000), ATMAA6(10000), ATMAA7(10000), ATMAA8(10000), ATMAA9(10000), ATMAA10(10000), ATMAA11(10000), ATMAA12(10000), ATMAA13(10000), ATMAA14(10000), ATMAA15(10000), ATMAA16(10000), ATMAA17(10000), ATMAA18(10000), ATMAA19(10000), ATMAA20(10000), ATMAA21(10000), ATMAA22(10000), ATMAA23(10000), ATMAA24(10000), ATMAA25(10000), ATMAA26(10000), ATMAA27(10000), ATMAA28(10000), ATMAA29(10000) As String
    Public A1(10000), A2(10000), A3(10000), A4(10000), A5(10000), A6(10000), A7(10000), A8(10000), A9(10000), A10(10000), A11(10000), A12(10000), A13(10000), A14(10000), A15(10000), A16(10000), A17(10000), A18(10000), A19(10000), A20(10000), A21(10000), A22(10000), A23(10000), A24(10000), A25(10000), A26(10000), A27(10000), A28(10000), A29(10000) As String
    Public Ab1(10000), Ab2(10000), Ab3(10000), Ab4(10000), Ab5(10000), Ab6(10000), Ab7(10000), Ab8(10000), Ab9(10000), Ab10(10000), Ab11(10000), Ab12(10000), Ab13(10000), Ab14(10000), Ab15(10000), Ab16(10000), Ab17(10000), Ab18(10000), Ab19(10000), Ab20(10000), Ab21(10000), Ab22(10000), Ab23(10000), Ab24(10000), Ab25(10000), Ab26(10000), Ab27(10000), Ab28(10000), Ab29(10000) As String
    Public ya1(10000), ya2(10000) As String
    Public y1(10000), y2(10000), y3(10000), y4(10000), y5(10000), y6(10000), y7(10000), y8(10000), y9(10000), y10(10000), y11(10000), y12(10000), y13(10000), y14(10000), y15(10000), y16(10000), y17(10000), y18(10000), y19(10000), y20(10000), y21(10000), y22(10000), y23(10000), y24(10000), y25(10000), y26(10000), y27(10000), y28(10000), y29(10000) As String
    ''' <summary>
    ''' These are Integer arrays, unlike the String arrays around them, so their slots start at 0
    ''' rather than Nothing. The pa arrays on the next line follow the same layout.
    ''' </summary>
    Public stc1(10000), stc2(10000), stc3(10000), stc4(10000), stc5(10000), stc6(10000), stc7(10000), stc8(10000), stc9(10000), stc10(10000), stc11(10000), stc12(10000), stc13(10000), stc14(10000), stc15(10000), stc16(10000), stc17(10000), stc18(10000), stc19(10000), stc20(10000), stc21(10000), stc22(10000), stc23(10000), stc24(10000), stc25(10000), stc26(10000), stc27(10000), stc28(10000), stc29(10000) As Integer
    Public pa1(10000), pa2(10000), pa3(10000), pa4(10000), pa5(10000), pa6(10000), pa7(10000), pa8(10000), pa9(10000), pa10(10000), pa11(10000), pa12(10000), pa13(10000), pa14(10000), pa15(10000), pa16(10000), pa17(10000), pa18(10000), pa19(10000), pa20(10000), pa21(10000), pa22(10000), pa23(10000), pa24(10000), pa25(10000), pa26(10000), pa27(10000), pa28(10000), pa29(10000) As Integer
    ''' <summary>
    ''' The bound here is 10001, so each of these arrays, and the sARa and sARb arrays on the next
    ''' two lines, has 10,002 slots. That is one more than the A, y and pa families.
    ''' </summary>
    Public sAR1(10001), sAR2(10001), sAR3(10001), sAR4(10001), sAR5(10001), sAR6(10001), sAR7(10001), sAR8(10001), sAR9(10001), sAR10(10001), sAR11(10001), sAR12(10001), sAR13(10001), sAR14(10001), sAR15(10001), sAR16(10001), sAR17(10001), sAR18(10001), sAR19(10001), sAR20(10001), sAR21(10001), sAR22(10001), sAR23(10001), sAR24(10001), sAR25(10001), sAR26(10001), sAR27(10001), sAR28(10001), sAR29(10001) As String
    Public sARa1(10001), sARa2(10001), sARa3(10001), sARa4(10001), sARa5(10001), sARa6(10001), sARa7(10001), sARa8(10001), sARa9(10001), sARa10(10001), sARa11(10001), sARa12(10001), sARa13(10001), sARa14(10001), sARa15(10001), sARa16(10001), sARa17(10001), sARa18(10001), sARa19(10001), sARa20(10001), sARa21(10001), sARa22(10001), sARa23(10001), sARa24(10001), sARa25(10001), sARa26(10001), sARa27(10001), sARa28(10001), sARa29(10001) As String
    Public sARb1(10001), sARb2(10001), sARb3(10001), sARb4(10001), sARb5(10001), sARb6(10001), sARb7(10001), sARb8(10001), sARb9(10001), sARb10(10001), sARb11(10001), sARb12(10001), sARb13(10001), sARb14(10001), sARb15(10001), sARb16(10001), sARb17(10001), sARb18(10001), sARb19(10001), sARb20(10001), sARb21(10001), sARb22(10001), sARb23(10001), sARb24(10001), sARb25(10001), sARb26(10001), sARb27(10001), sARb28(10001), sARb29(10001) As String
    Public sARc1(10000), sARc2(10000), sARc3(10000), sARc4(10000), sARc5(10000), sARc6(10000), sARc7(10000), sARc8(10000), sARc9(10000), sARc10(10000), sARc11(10000), sARc12(10000), sARc13(10000), sARc14(10000), sARc15(10000), sARc16(10000), sARc17(10000), sARc18(10000), sARc19(10000), sARc20(10000), sARc21(10000), sARc22(10000), sARc23(10000), sARc24(10000), sARc25(10000), sARc26(10000), sARc27(10000), sARc28(10000), sARc29(10000) As String
    Public sARc1b(10000), sARc2b(10000), sARc3b(10000), sARc4b(10000), sARc5b(10000), sARc6b(10000), sARc7b(10000), sARc8b(10000), sARc9b(10000), sARc10b(10000), sARc11b(10000), sARc12b(10000), sARc13b(10000), sARc14b(10000), sARc15b(10000), sARc16b(10000), sARc17b(10000), sARc18b(10000), sARc19b(10000), sARc20b(10000), sARc21b(10000), sARc22b(10000), sARc23b(10000), sARc24b(10000), sARc25b(10000), sARc26b(10000), sARc27b(10000), sARc28b(10000), sARc29b(10000) As String
    Public sARp1(10000), sARp2(10000), sARp3(10000), sARp4(10000), sARp5(10000), sARp6(10000), sARp7(10000), sARp8(10000), sARp9(10000), sARp10(10000), sARp11(10000), sARp12(10000), sARp13(10000), sARp14(10000), sARp15(10000), sARp16(10000), sARp17(10000), sARp18(10000), sARp19(10000), sARp20(10000), sARp21(10000), sARp22(10000), sARp23(10000), sARp24(10000), sARp25(10000), sARp26(10000), sARp27(10000), sARp28(10000), sARp29(10000) As String
    Public FilterFileSAP As String
    Public SaveACF As Boolean
    Public FilterFileSAPNumber As Integer
    Public yF, sF As String
    Public mmPA(10000) As String
    Public CountTotalF As Integer
    ''' <summary>
    ''' Only the listed suffixes exist: astbd1, astbd18 and astbd25 are not declared, so code naming
    ''' them will not compile. Each array has 3,001 slots.
    ''' </summary>
    Public astbd2(3000), astbd3(3000), astbd4(3000), astbd5(3000), astbd6(3000), astbd7(3000), astbd8(3000), astbd9(3000), astbd10(3000), astbd11(3000), astbd12(3000), astbd13(3000), astbd14(3000), astbd15(3000), astbd16(3000), astbd17(3000), astbd19(3000), astbd20(3000), astbd21(3000), astbd22(3000), astbd23(3000), astbd24(3000), astbd26(3000), astbd27(3000), astbd28(3000) As String
    Public astbds1(3000), astbds2(3000), astbds3(3000), astbds4(3000), astbds5(3000), astbds6(3000), astbds7(3000), astbds8(3000), astbds9(3000), astbds10(3000), astbds11(3000), astbds12(3000), astbds13(3000), astbds14(3000), astbds15(3000), astbds16(3000), astbds17(3000), astbds18(3000), astbds19(3000), astbds20(3000), astbds21(3000), astbds22(3000), astbds23(3000), astbds24(3000), astbds25(3000), astbds26(3000), astbds27(3000), astbds28(3000), astbds29(3000) As String
    ''' <summary>
    ''' Suffixes 1, 14, 18 and 25 are absent from this family. Every array declared here has 3,001
    ''' slots.
    ''' </summary>
    Public asArrDataStats2(3000), asArrDataStats3(3000), asArrDataStats4(3000), asArrDataStats5(3000), asArrDataStats6(3000), asArrDataStats7(3000), asArrDataStats8(3000), asArrDataStats9(3000), asArrDataStats10(3000), asArrDataStats11(3000), asArrDataStats12(3000), asArrDataStats13(3000), asArrDataStats15(3000), asArrDataStats16(3000), asArrDataStats17(3000), asArrDataStats19(3000), asArrDataStats20(3000), asArrDataStats21(3000), asArrDataStats22(3000), asArrDataStats23(3000), asArrDataStats24(3000), asArrDataStats26(3000), asArrDataStats27(3000), asArrDataStats28(3000) As String
    ''' <summary>
    ''' Only asCount carries a bound, so it is a 3,001-slot String array, while asCount1 through
    ''' asCount29 are single String variables, not arrays.
    ''' </summary>
    Public asCount(3000), asCount1, asCount2, asCount3, asCount4, asCount5, asCount6, asCount7, asCount8, asCount9, asCount10, asCount11, asCount12, asCount13, asCount14, asCount15, asCount16, asCount17, asCount18, asCount19, asCount20, asCount21, asCount22, asCount23, asCount24, asCount25, asCount26, asCount27, asCount28, asCount29 As String
    Public p1(10000), p2(10000), p3(10000), p4(10000), p5(10000), p6(10000), p7(10000), p8(10000), p9(10000), p10(10000), p11(10000), p12(10000), p13(10000), p14(10000), p15(10000), p16(10000), p17(10000), p18(10000), p19(10000), p20(10000), p21(10000), p22(10000), p23(10000), p24(10000), p25(10000), p26(10000), p27(10000), p28(10000), p29(10000) As String
    Public pac1(10000), pac2(10000), pac3(10000), pac4(10000), pac5(10000), pac6(10000), pac7(10000), pac8(10000), pac9(10000), pac10(10000), pac11(10000), pac12(10000), pac13(10000), pac14(10000), pac15(10000), pac16(10000), pac17(10000), pac18(10000), pac19(10000), pac20(10000), pac21(10000), pac22(10000), pac23(10000), pac24(10000), pac25(10000), pac26(10000), pac27(10000), pac28(10000), pac29(10000) As String
    Public saArrDataTMNF1(10000), saArrDataTMNF2(10000), saArrDataTMNF3(10000), saArrDataTMNF4(10000), saArrDataTMNF5(10000), saArrDataTMNF6(10000), saArrDataTMNF7(10000), saArrDataTMNF8(10000), saArrDataTMNF9(10000), saArrDataTMNF10(10000), saArrDataTMNF11(10000), saArrDataTMNF12(10000), saArrDataTMNF13(10000), saArrDataTMNF14(10000), saArrDataTMNF15(10000), saArrDataTMNF16(10000), saArrDataTMNF17(10000), saArrDataTMNF18(10000), saArrDataTMNF19(10000), saArrDataTMNF20(10000), saArrDataTMNF21(10000), saArrDataTMNF22(10000), saArrDataTMNF23(10000), saArrDataTMNF24(10000), saArrDataTMNF25(10000), saArrDataTMNF26(10000), saArrDataTMNF27(10000), saArrDataTMNF28(10000), saArrDataTMNF29(10000) As String
    Public saTMAANF1(10000), saTMAANF2(10000), saTMAANF3(10000), saTMAANF4(10000), saTMAANF5(10000), saTMAANF6(10000), saTMAANF7(10000), saTMAANF8(10000), saTMAANF9(10000), saTMAANF10(10000), saTMAANF11(10000), saTMAANF12(10000), saTMAANF13(10000), saTMAANF14(10000), saTMAANF15(10000), saTMAANF16(10000), saTMAANF17(10000), saTMAANF18(10000), saTMAANF19(10000), saTMAANF20(10000), saTMAANF21(10000), saTMAANF22(10000), saTMAANF23(10000), saTMAANF24(10000), saTMAANF25(10000), saTMAANF26(10000), saTMAANF27(10000), saTMAANF28(10000), saTMAANF29(10000) As String
    ''' <summary>
    ''' Twenty-nine String arrays of 501 slots each.
    ''' </summary>
    Public NF1(500), NF2(500), NF3(500), NF4(500), NF5(500), NF6(500), NF7(500), NF8(500), NF9(500), NF10(500), NF11(500), NF12(500), NF13(500), NF14(500), NF15(500), NF16(500), NF17(500), NF18(500), NF19(500), NF20(500), NF21(500), NF22(500), NF23(500), NF24(500), NF25(500), NF26(500), NF27(500), NF28(500), NF29(500) As String
    Public sATL As Integer = 0, sATH As Integer = 0
    ''' <summary>
    ''' Both are Integer arrays of 31 slots, indexes 0 to 30.
    ''' </summary>
    Public sA(30), sAb(30) As Integer
    ''' <summary>
    ''' All three are String because they share one As clause, and each is Nothing until assigned.
    ''' </summary>
    Public expiredYN, ip_address, ConnectionString As String
    ''' <summary>
    ''' The full path is built with &amp; once, at initialization, and points into the same Filters
    ''' folder as Path.
    ''' </summary>
    Public LoadFile As String = My.Application.Info.DirectoryPath & "/Database/Filters/Smart_List--(Test).txt"
    ''' <summary>
    ''' Holds 100,001 String slots, indexes 0 to 100000.
    ''' </summary>
    Public FailedTF(100000) As String
    Public SetCurrentAF As Boolean
    Public FilesInFolder As Integer
    Public HCAA, TMAASM As Boolean
    Public hotColdAveragesActual1(70), hotColdAveragesExpected1(70), hotColdAveragesActual2(70), hotColdAveragesExpected2(70), hotColdAveragesActual3(70), hotColdAveragesExpected3(70), hotColdAveragesActual4(70), hotColdAveragesExpected4(70), hotColdAveragesActual5(70), hotColdAveragesExpected5(70) As Integer
    Public CountTotalHC As Integer
End Module
