''' <summary>
''' Keeps program-wide state and a few numeric helpers in module scope, where every form shares one
''' copy. The state covers a single Main instance, path strings, and Integer and String fields
''' through which forms hand settings to each other. The helpers are two temperature conversions and
''' a lookup of two-tailed 95% Student t critical values. Nothing here resets or validates a field,
''' so what a form reads depends only on which code last wrote it. Each helper returns its result
''' and also leaves it in a module field (DegC, DegF or CriticalTValue), so a later call anywhere in
''' the program replaces what an earlier caller may still expect to read.
''' </summary>
Module _Module
    ''' <summary>
    ''' One Main instance is created when the module is first used. Every reference to MainParent
    ''' anywhere in the program reaches that same instance, so replacing it detaches any form that
    ''' was tied to the old one.
    ''' </summary>
    Public MainParent As Main = New Main
    ''' <summary>
    ''' Nothing until assigned. Paths combined from it before then lack the directory part.
    ''' </summary>
    Public SyriZaDirectory As String
    ''' <summary>
    ''' A second String with no initializer, so it stays Nothing until some code assigns it. Nothing
    ''' in this module reads or combines it, so its form is set entirely by that code. Joining it
    ''' with &amp; treats Nothing as an empty string, but calling a member such as Length on it
    ''' before assignment throws a NullReferenceException.
    ''' </summary>
    Public SyriZaUG As String
    ''' <summary>
    ''' The ...Disp fields are module-level, so every form reads and writes the same copy. As
    ''' Integers they all start at 0 until some code sets them.
    ''' </summary>
    Public DataEntryDisp As Integer
    ''' <summary>
    ''' Each of these Integers is stored on its own. This module links no value in one to any other,
    ''' so setting one leaves the rest unchanged, even those named for the same analysis.
    ''' </summary>
    Public AddMissingDatesDisp As Integer
    Public TransformMonthDisp As Integer
    Public ExtractGHCNDailyDisp As Integer
    Public ExtractGHCNMonthlyDisp As Integer
    Public ExtractIGRADisp As Integer
    Public ExtractUSHCNMonthlyDisp As Integer
    Public ExtractCDODailyDisp As Integer
    Public DoubleMassDisp As Integer
    ''' <summary>
    ''' A plain field and a Fig field form a pair here and again for CumSeries, IntTempRange,
    ''' ReconstructTemp, ScreenPrecip and ReturnTime, six pairs in all. The two members of each pair
    ''' are independent Integers, so writing one never changes its partner.
    ''' </summary>
    Public DoubleMassFigDisp As Integer
    ''' <summary>
    ''' The DoubleMass_ fields carry settings from one form to another through module scope. The
    ''' output string is Nothing until assigned, and the integers start at 0.
    ''' </summary>
    Public DoubleMass_Output As String
    ''' <summary>
    ''' An Integer code kept exactly as a form writes it. With no range check or enumeration here, 0
    ''' is both the untouched default and a value a form might store on purpose, and a reader cannot
    ''' tell the two apart.
    ''' </summary>
    Public DoubleMass_InputFormat As Integer
    ''' <summary>
    ''' Start and end are held as separate year and month Integers, not as a Date. No calendar or
    ''' ordering check happens here, so an end before the start, or a month of 0 or 13, is stored as
    ''' given.
    ''' </summary>
    Public DoubleMass_StartYear As Integer
    ''' <summary>
    ''' Ordering tests on these fields must compare the year first. For a start of year Y, month 12
    ''' and an end of year Y + 1, month 1, the months alone would put the end first. A combined
    ''' value year × 12 + month gives Y × 12 + 12 and Y × 12 + 13, which orders correctly.
    ''' </summary>
    Public DoubleMass_StartMonth As Integer
    Public DoubleMass_EndYear As Integer
    Public DoubleMass_EndMonth As Integer
    ''' <summary>
    ''' Like the input format, these two are bare Integers. Any value a form stores, including a
    ''' negative one, reaches the reading code unchanged, and that code alone decides what an
    ''' unexpected value does.
    ''' </summary>
    Public DoubleMass_AnalysisType As Integer
    Public DoubleMass_BreakpointType As Integer
    ''' <summary>
    ''' The CumSeries_ fields repeat the DoubleMass_ layout and add a header and two station names.
    ''' The two groups are separate storage, so settings entered for one analysis do not carry over
    ''' to the other and must be set again for it.
    ''' </summary>
    Public CumSeriesDisp As Integer
    Public CumSeriesFigDisp As Integer
    Public CumSeries_Output As String
    Public CumSeries_InputFormat As Integer
    Public CumSeries_StartYear As Integer
    Public CumSeries_StartMonth As Integer
    Public CumSeries_EndYear As Integer
    Public CumSeries_EndMonth As Integer
    Public CumSeries_AnalysisType As Integer
    Public CumSeries_BreakpointType As Integer
    ''' <summary>
    ''' Nothing until assigned. Joining this header with &amp; treats Nothing as an empty string, so
    ''' the output simply lacks the text. Calling a member such as Trim or Length on it first throws
    ''' a NullReferenceException, so String.IsNullOrEmpty is the check that covers both cases.
    ''' </summary>
    Public CumSeries_Header As String
    Public CumSeries_StationName1 As String
    ''' <summary>
    ''' The two station names are separate fields. Nothing here stops both from holding the same
    ''' text, so code that needs two different stations has to compare them itself.
    ''' </summary>
    Public CumSeries_StationName2 As String
    Public IntTempRangeDisp As Integer
    Public IntTempRangeFigDisp As Integer
    Public IntTempRange_Output As String
    ''' <summary>
    ''' Held as whole degrees in both units. The two fields are separate, so one is not updated when
    ''' the other changes.
    ''' </summary>
    Public IntTempRange_HistoricalDegF As Integer
    ''' <summary>
    ''' Storing a converted value here rounds away the fraction. DegFDegC(50) gives exactly 10, but
    ''' DegFDegC(51) gives about 10.56, which becomes 11 when assigned to this Integer. Converting
    ''' that 11 back gives 51.8 °F, not the 51 that was entered.
    ''' </summary>
    Public IntTempRange_HistoricalDegC As Integer
    ''' <summary>
    ''' Nothing until assigned. Code that writes it into output must handle that case as well as an
    ''' empty string.
    ''' </summary>
    Public IntTempRange_Header As String
    Public AdjustStationSegmentsDisp As Integer
    Public DailyMeanDisp As Integer
    Public AdjustDailyTempDisp As Integer
    Public ReconstructTempDisp As Integer
    Public ReconstructTempFigDisp As Integer
    ''' <summary>
    ''' Both station strings are Nothing until set. Code that expects both to be filled must check
    ''' each one.
    ''' </summary>
    Public ReconstructTemp_DepStation As String
    Public ReconstructTemp_IndStation As String
    ''' <summary>
    ''' Kept as a String rather than a Boolean, so any test on it is a text comparison. The result
    ''' depends on the exact spelling and letter case a form stores, and on the project's Option
    ''' Compare setting.
    ''' </summary>
    Public ReconstructTemp_OutputResiduals As String
    Public TempUnitsDisp As Integer
    Public TempAnalysisDisp As Integer
    Public ScreenPrecipDisp As Integer
    Public ScreenPrecipFigDisp As Integer
    Public ScreenPrecip_Output As String
    ''' <summary>
    ''' The ScreenPrecip_ date range is split into year, month and day Integers, so no calendar
    ''' check applies. A day of 31 in a 30-day month is kept as given.
    ''' </summary>
    Public ScreenPrecip_StartYear As Integer
    Public ScreenPrecip_StartMonth As Integer
    Public ScreenPrecip_StartDay As Integer
    ''' <summary>
    ''' Start and end live in separate fields, so a form that updates only the start leaves the old
    ''' end in place. An end that was never set reads as year 0, month 0, day 0.
    ''' </summary>
    Public ScreenPrecip_EndYear As Integer
    Public ScreenPrecip_EndMonth As Integer
    ''' <summary>
    ''' With a day included, a combined key of year × 10000 + month × 100 + day orders the two ends
    ''' correctly, because month and day each fit in two digits. For example, year Y, month 2, day
    ''' 28 gives Y × 10000 + 228, which sorts before Y × 10000 + 301 for month 3, day 1.
    ''' </summary>
    Public ScreenPrecip_EndDay As Integer
    Public ScreenPrecip_Header As String
    Public PrecipTotalsDisp As Integer
    Public PrecipPercentDisp As Integer
    Public ReconstructPrecipDisp As Integer
    Public EstimatePrecipDisp As Integer
    Public PrecipUnitsDisp As Integer
    Public ColdWavesDisp As Integer
    Public GrowSeasonDisp As Integer
    Public ReturnTimeDisp As Integer
    Public ReturnTimeFigDisp As Integer
    Public ReturnTime_Output As String
    ''' <summary>
    ''' Only whole years are kept for this range, with no month or day. Both start at 0 until set.
    ''' </summary>
    Public ReturnTime_StartYear As Integer
    Public ReturnTime_EndYear As Integer
    ''' <summary>
    ''' Each analysis keeps its own header string. A header entered for one analysis is not copied
    ''' to another, so each one starts as Nothing until it is set for that analysis.
    ''' </summary>
    Public ReturnTime_Header As String
    Public ThresholdAnalysisDisp As Integer
    Public DifferencePlotDisp As Integer
    Public SpaghettiPlotsDisp As Integer
    Public TimeSeriesPlotDisp As Integer
    Public UpdateDisp As Integer
    Public AboutDisp As Integer

    ''' <summary>
    ''' Nothing until some form assigns it, so comparisons against it must allow for that.
    ''' </summary>
    Public Season As String
    ''' <summary>
    ''' DegC and DegF hold only the last result of the conversion functions. Each call of DegFDegC
    ''' replaces DegC, and each call of DegCDegF replaces DegF.
    ''' </summary>
    Public DegC As Double
    ''' <summary>
    ''' Starts at 0, which read as Fahrenheit is about −17.78 °C (DegFDegC(0) = −32 / 1.8). A read
    ''' before any DegCDegF call gets that 0, with nothing to show that no conversion has happened.
    ''' </summary>
    Public DegF As Double
    ''' <summary>
    ''' Overwritten by every call of GetTValue. Both are 0 until the first call.
    ''' </summary>
    Public CriticalTValue As Double

    ''' <summary>
    ''' Converts Fahrenheit to Celsius. The parameter hides the module field DegF, so that field is
    ''' left untouched, while the result is stored in the module field DegC before being returned.
    ''' Example: 50 °F gives (50 − 32) / 1.8 = 10 °C, and −40 °F gives −40 °C.
    ''' </summary>
    Public Function DegFDegC(ByVal DegF As Double) As Double
        ' The 32-degree offset must be removed before scaling, because the two scales differ by
        ' both an offset and a factor. Dividing first would give 50 / 1.8 − 32 ≈ −4.2 instead of
        ' 10.
        DegC = (DegF - 32) / 1.8
        ' Another trace through the same formula: 212 °F gives (212 − 32) / 1.8 = 180 / 1.8 = 100
        ' °C, and 32 °F gives exactly 0. Any Double is accepted without a check, so NaN passed in
        ' comes back as NaN and is also left in DegC.
        Return DegC
    End Function

    ''' <summary>
    ''' Converts Celsius to Fahrenheit, the inverse of DegFDegC. The parameter hides the module
    ''' field DegC, and the result overwrites the module field DegF. Example: 100 °C gives 1.8 × 100
    ''' + 32 = 212 °F.
    ''' </summary>
    Public Function DegCDegF(ByVal DegC As Double) As Double
        ' 1.8 has no exact binary representation. A temperature converted to Celsius and back can
        ' differ from the starting value in its last digits, so round-tripped values should be
        ' compared with a tolerance, not for equality.
        DegF = 1.8 * DegC + 32
        ' Tracing the pair both ways, 10 °C gives 1.8 × 10 + 32 = 50 °F, and DegFDegC(50) gives 10
        ' °C again. Each function writes only its own field. DegC and DegF therefore describe the
        ' same temperature only when the latest call of each function was made on matching values.
        Return DegF
    End Function

    ''' <summary>
    ''' Returns the two-tailed 95% Student t critical value for the given degrees of freedom, taken
    ''' from a fixed table covering 1 to 500. The value is also written to the module-level
    ''' CriticalTValue, so any form that reads that field later sees the most recent lookup made
    ''' anywhere in the program, not necessarily its own. Example: GetTValue(10) returns
    ''' 2.22813885198627, so a 95% interval around an estimate with a standard error of 0.5 has a
    ''' half-width of about 1.114.
    ''' </summary>
    Public Function GetTValue(ByVal DOF As Integer) As Double
        ' Entries fall steadily as degrees of freedom rise, because the t distribution narrows
        ' toward the normal one. Any edited or added entry should keep that order, so that a
        ' larger sample never gets a wider interval than a smaller one.
        Select Case (DOF)
            ' With one degree of freedom the value is about 12.706, roughly six and a half times
            ' the large-sample value. A fit with only one spare degree of freedom therefore gives
            ' a very wide interval.
            Case 1
                CriticalTValue = 12.7062047361747
            ' Two degrees of freedom give 4.303, about a third of the one-degree value. With a
            ' standard error of 0.5 the 95% half-width is 4.303 × 0.5 ≈ 2.15, against 12.706 × 0.5
            ' ≈ 6.35 one entry earlier. That is the largest step anywhere in the table.
            Case 2
                CriticalTValue = 4.30265272974946
            ' DOF is an Integer, so a fractional degrees of freedom must be converted before the
            ' call. Under VB's implicit or CInt conversion, 2.6 rounds to 3 and selects this
            ' entry, 3.182, rather than a value between the entries for 2 and 3.
            Case 3
                CriticalTValue = 3.18244630528371
            Case 4
                CriticalTValue = 2.77644510519779
            ' By five degrees of freedom the value is 2.571, still about 31% above the
            ' large-sample 1.96 (2.571 / 1.96 ≈ 1.31). Intervals from a handful of points
            ' therefore stay markedly wider than a normal-theory interval would give.
            Case 5
                CriticalTValue = 2.57058183563631
            Case 6
                CriticalTValue = 2.44691185114497
            Case 7
                CriticalTValue = 2.36462425159278
            Case 8
                CriticalTValue = 2.30600413520417
            Case 9
                CriticalTValue = 2.2621571627982
            Case 10
                CriticalTValue = 2.22813885198627
            Case 11
                CriticalTValue = 2.20098516009164
            Case 12
                CriticalTValue = 2.1788128296672298
            Case 13
                CriticalTValue = 2.16036865646279
            Case 14
                CriticalTValue = 2.1447866879178
            Case 15
                CriticalTValue = 2.13144954555978
            Case 16
                CriticalTValue = 2.11990529922126
            Case 17
                CriticalTValue = 2.10981557783332
            Case 18
                CriticalTValue = 2.10092204024104
            Case 19
                CriticalTValue = 2.09302405440831
            ' For a straight line fitted to 22 points, the usual residual degrees of freedom are
            ' 22 − 2 = 20. This entry then gives 2.086, so a slope with standard error 0.1 has a
            ' 95% interval of about ±0.209.
            Case 20
                CriticalTValue = 2.08596344726586
            Case 21
                CriticalTValue = 2.07961384472768
            Case 22
                CriticalTValue = 2.07387306790403
            Case 23
                CriticalTValue = 2.06865761041905
            Case 24
                CriticalTValue = 2.06389856162803
            Case 25
                CriticalTValue = 2.0595385527533
            Case 26
                CriticalTValue = 2.05552943864287
            Case 27
                CriticalTValue = 2.05183051648029
            Case 28
                CriticalTValue = 2.04840714179524
            Case 29
                CriticalTValue = 2.0452296421327
            ' At 30 degrees of freedom the value is 2.042, already within about 4% of the
            ' large-sample 1.96. Most of the drop happens in the first few dozen entries.
            Case 30
                CriticalTValue = 2.04227245630124
            Case 31
                CriticalTValue = 2.03951344639641
            Case 32
                CriticalTValue = 2.0369333434601
            Case 33
                CriticalTValue = 2.03451529744934
            Case 34
                CriticalTValue = 2.03224450931772
            Case 35
                CriticalTValue = 2.03010792825034
            Case 36
                CriticalTValue = 2.02809400098045
            Case 37
                CriticalTValue = 2.02619246302911
            Case 38
                CriticalTValue = 2.02439416391197
            Case 39
                CriticalTValue = 2.02269092003676
            ' Past the first few entries, each doubling of degrees of freedom roughly halves the
            ' remaining gap to the normal 1.95996. The gap is 2.08596 − 1.95996 ≈ 0.126 at 20 and
            ' 2.02108 − 1.95996 ≈ 0.061 at 40. It falls to about 0.030 at 80, where the entry is
            ' 1.99006.
            Case 40
                CriticalTValue = 2.02107539030627
            Case 41
                CriticalTValue = 2.01954097044138
            Case 42
                CriticalTValue = 2.01808170281844
            Case 43
                CriticalTValue = 2.01669219922782
            Case 44
                CriticalTValue = 2.01536757444376
            Case 45
                CriticalTValue = 2.01410338888085
            Case 46
                CriticalTValue = 2.01289559891943
            Case 47
                CriticalTValue = 2.01174051372977
            Case 48
                CriticalTValue = 2.01063475762423
            Case 49
                CriticalTValue = 2.00957523712924
            ' With 50 degrees of freedom the value is 2.0086. For the mean of 51 observations with
            ' standard deviation 3.5, the standard error is 3.5 / √51 ≈ 0.490. The 95% half-width
            ' is then 2.0086 × 0.490 ≈ 0.984.
            Case 50
                CriticalTValue = 2.00855911210076
            Case 51
                CriticalTValue = 2.00758377031584
            Case 52
                CriticalTValue = 2.00664680506169
            Case 53
                CriticalTValue = 2.00574599531787
            Case 54
                CriticalTValue = 2.00487928818806
            Case 55
                CriticalTValue = 2.00404478328915
            Case 56
                CriticalTValue = 2.00324071884787
            Case 57
                CriticalTValue = 2.00246545929101
            Case 58
                CriticalTValue = 2.00171748414524
            Case 59
                CriticalTValue = 2.00099537808827
            ' 60 is the last entry at or above 2: 2.0003 here and 1.9996 at 61. Using a flat 2
            ' instead of this table matches these two entries within 0.02%. It overstates
            ' larger-sample entries by up to about 1.8% at 500, since 2 / 1.9647 ≈ 1.018.
            Case 60
                CriticalTValue = 2.00029782201426
            Case 61
                CriticalTValue = 1.99962358499494
            Case 62
                CriticalTValue = 1.99897151703338
            Case 63
                CriticalTValue = 1.99834054252074
            Case 64
                CriticalTValue = 1.99772965431769
            Case 65
                CriticalTValue = 1.997137908392
            Case 66
                CriticalTValue = 1.99656441895231
            Case 67
                CriticalTValue = 1.9960083540253
            Case 68
                CriticalTValue = 1.99546893142984
            Case 69
                CriticalTValue = 1.99494541510724
            Case 70
                CriticalTValue = 1.99443711177119
            Case 71
                CriticalTValue = 1.99394336784563
            Case 72
                CriticalTValue = 1.99346356666187
            Case 73
                CriticalTValue = 1.99299712588986
            Case 74
                CriticalTValue = 1.99254349518093
            Case 75
                CriticalTValue = 1.99210215400224
            Case 76
                CriticalTValue = 1.99167260964466
            Case 77
                CriticalTValue = 1.99125439538839
            Case 78
                CriticalTValue = 1.99084706881169
            Case 79
                CriticalTValue = 1.99045021023013
            Case 80
                CriticalTValue = 1.99006342125445
            Case 81
                CriticalTValue = 1.9896863234569
            Case 82
                CriticalTValue = 1.98931855713657
            Case 83
                CriticalTValue = 1.98895978017516
            Case 84
                CriticalTValue = 1.98860966697571
            Case 85
                CriticalTValue = 1.98826790747722
            Case 86
                CriticalTValue = 1.98793420623902
            Case 87
                CriticalTValue = 1.98760828158907
            Case 88
                CriticalTValue = 1.98728986483117
            Case 89
                CriticalTValue = 1.98697869950628
            Case 90
                CriticalTValue = 1.98667454070377
            Case 91
                CriticalTValue = 1.98637715441862
            Case 92
                CriticalTValue = 1.98608631695113
            Case 93
                CriticalTValue = 1.98580181434582
            Case 94
                CriticalTValue = 1.9855234418666
            Case 95
                CriticalTValue = 1.9852510035055
            Case 96
                CriticalTValue = 1.98498431152246
            Case 97
                CriticalTValue = 1.98472318601398
            Case 98
                CriticalTValue = 1.98446745450848
            Case 99
                CriticalTValue = 1.98421695158642
            ' At 100 the value 1.98397 is still about 1.2% above 1.96. With a standard error of
            ' 0.2 the half-width is about 0.397, where the normal value would give 0.392.
            Case 100
                CriticalTValue = 1.98397151852355
            Case 101
                CriticalTValue = 1.98373100295561
            Case 102
                CriticalTValue = 1.98349525856288
            Case 103
                CriticalTValue = 1.98326414477346
            Case 104
                CriticalTValue = 1.98303752648373
            Case 105
                CriticalTValue = 1.98281527379505
            Case 106
                CriticalTValue = 1.9825972617655
            Case 107
                CriticalTValue = 1.98238337017569
            Case 108
                CriticalTValue = 1.98217348330773
            Case 109
                CriticalTValue = 1.98196748973648
            Case 110
                CriticalTValue = 1.98176528213237
            Case 111
                CriticalTValue = 1.9815667570749
            Case 112
                CriticalTValue = 1.98137181487631
            Case 113
                CriticalTValue = 1.98118035941466
            Case 114
                CriticalTValue = 1.98099229797586
            Case 115
                CriticalTValue = 1.98080754110391
            Case 116
                CriticalTValue = 1.98062600245909
            Case 117
                CriticalTValue = 1.9804475986834
            Case 118
                CriticalTValue = 1.98027224927295
            Case 119
                CriticalTValue = 1.98009987645692
            ' The halving pattern continues. The gap to 1.95996 is 2.00030 − 1.95996 ≈ 0.0403 at
            ' 60 and 1.97993 − 1.95996 ≈ 0.0200 at 120.
            Case 120
                CriticalTValue = 1.97993040508242
            Case 121
                CriticalTValue = 1.97976376250537
            Case 122
                CriticalTValue = 1.97959987848662
            Case 123
                CriticalTValue = 1.97943868509329
            Case 124
                CriticalTValue = 1.97928011660484
            Case 125
                CriticalTValue = 1.97912410942378
            Case 126
                CriticalTValue = 1.97897060199061
            Case 127
                CriticalTValue = 1.97881953470284
            Case 128
                CriticalTValue = 1.97867084983782
            Case 129
                CriticalTValue = 1.97852449147925
            Case 130
                CriticalTValue = 1.97838040544701
            Case 131
                CriticalTValue = 1.97823853923037
            Case 132
                CriticalTValue = 1.97809884192412
            Case 133
                CriticalTValue = 1.97796126416772
            Case 134
                CriticalTValue = 1.97782575808712
            Case 135
                CriticalTValue = 1.97769227723924
            Case 136
                CriticalTValue = 1.97756077655893
            Case 137
                CriticalTValue = 1.97743121230817
            Case 138
                CriticalTValue = 1.97730354202764
            Case 139
                CriticalTValue = 1.97717772449033
            Case 140
                CriticalTValue = 1.97705371965709
            Case 141
                CriticalTValue = 1.97693148863425
            Case 142
                CriticalTValue = 1.97681099363285
            Case 143
                CriticalTValue = 1.97669219792979
            Case 144
                CriticalTValue = 1.97657506583044
            Case 145
                CriticalTValue = 1.97645956263291
            Case 146
                CriticalTValue = 1.97634565459381
            Case 147
                CriticalTValue = 1.97623330889532
            Case 148
                CriticalTValue = 1.97612249361374
            Case 149
                CriticalTValue = 1.97601317768919
            ' At this size a slip of two in degrees of freedom hardly matters. Passing 152 instead
            ' of 150 gives 1.97569 rather than 1.97591, only about 0.011% smaller. Near the top of
            ' the table the same slip, 5 instead of 3, turns 3.182 into 2.571, about 19% smaller.
            Case 150
                CriticalTValue = 1.97590533089661
            Case 151
                CriticalTValue = 1.97579892381793
            Case 152
                CriticalTValue = 1.97569392781527
            Case 153
                CriticalTValue = 1.97559031500524
            Case 154
                CriticalTValue = 1.97548805823434
            Case 155
                CriticalTValue = 1.97538713105511
            Case 156
                CriticalTValue = 1.97528750770344
            Case 157
                CriticalTValue = 1.97518916307659
            Case 158
                CriticalTValue = 1.97509207271208
            Case 159
                CriticalTValue = 1.97499621276747
            Case 160
                CriticalTValue = 1.9749015600008
            Case 161
                CriticalTValue = 1.97480809175178
            Case 162
                CriticalTValue = 1.97471578592379
            Case 163
                CriticalTValue = 1.97462462096636
            Case 164
                CriticalTValue = 1.97453457585847
            Case 165
                CriticalTValue = 1.97444563009238
            Case 166
                CriticalTValue = 1.97435776365803
            Case 167
                CriticalTValue = 1.97427095702805
            Case 168
                CriticalTValue = 1.97418519114332
            Case 169
                CriticalTValue = 1.97410044739897
            Case 170
                CriticalTValue = 1.97401670763097
            Case 171
                CriticalTValue = 1.9739339541031
            Case 172
                CriticalTValue = 1.9738521694945
            Case 173
                CriticalTValue = 1.97377133688752
            Case 174
                CriticalTValue = 1.97369143975607
            Case 175
                CriticalTValue = 1.97361246195438
            Case 176
                CriticalTValue = 1.9735343877061
            Case 177
                CriticalTValue = 1.9734572015938
            Case 178
                CriticalTValue = 1.97338088854882
            Case 179
                CriticalTValue = 1.97330543384147
            Case 180
                CriticalTValue = 1.97323082307154
            Case 181
                CriticalTValue = 1.97315704215916
            Case 182
                CriticalTValue = 1.9730840773359
            Case 183
                CriticalTValue = 1.97301191513626
            Case 184
                CriticalTValue = 1.97294054238936
            Case 185
                CriticalTValue = 1.97286994621089
            Case 186
                CriticalTValue = 1.97280011399544
            Case 187
                CriticalTValue = 1.97273103340891
            Case 188
                CriticalTValue = 1.9726626923813
            Case 189
                CriticalTValue = 1.97259507909967
            Case 190
                CriticalTValue = 1.97252818200132
            Case 191
                CriticalTValue = 1.97246198976721
            Case 192
                CriticalTValue = 1.97239649131558
            Case 193
                CriticalTValue = 1.97233167579575
            Case 194
                CriticalTValue = 1.97226753258213
            Case 195
                CriticalTValue = 1.97220405126844
            Case 196
                CriticalTValue = 1.97214122166204
            Case 197
                CriticalTValue = 1.9720790337785
            Case 198
                CriticalTValue = 1.97201747783631
            Case 199
                CriticalTValue = 1.97195654425175
            ' Neighbouring entries here differ by about 0.00006 (1.97195654 − 1.97189622 ≈
            ' 0.0000603), against 8.4 between the first two entries. An off-by-one degree of
            ' freedom at this size changes an interval by well under 0.01%.
            Case 200
                CriticalTValue = 1.97189622363391
            Case 201
                CriticalTValue = 1.97183650677986
            Case 202
                CriticalTValue = 1.97177738466999
            Case 203
                CriticalTValue = 1.97171884846345
            Case 204
                CriticalTValue = 1.97166088949376
            Case 205
                CriticalTValue = 1.97160349926451
            Case 206
                CriticalTValue = 1.97154666944523
            Case 207
                CriticalTValue = 1.97149039186733
            Case 208
                CriticalTValue = 1.97143465852024
            Case 209
                CriticalTValue = 1.97137946154754
            Case 210
                CriticalTValue = 1.97132479324333
            Case 211
                CriticalTValue = 1.97127064604859
            Case 212
                CriticalTValue = 1.97121701254775
            Case 213
                CriticalTValue = 1.97116388546525
            Case 214
                CriticalTValue = 1.9711112576623
            Case 215
                CriticalTValue = 1.97105912213364
            Case 216
                CriticalTValue = 1.97100747200447
            Case 217
                CriticalTValue = 1.97095630052739
            Case 218
                CriticalTValue = 1.97090560107948
            Case 219
                CriticalTValue = 1.97085536715947
            Case 220
                CriticalTValue = 1.9708055923849
            Case 221
                CriticalTValue = 1.97075627048947
            Case 222
                CriticalTValue = 1.97070739532039
            Case 223
                CriticalTValue = 1.97065896083581
            Case 224
                CriticalTValue = 1.97061096110236
            Case 225
                CriticalTValue = 1.9705633902927
            Case 226
                CriticalTValue = 1.97051624268316
            Case 227
                CriticalTValue = 1.97046951265148
            Case 228
                CriticalTValue = 1.97042319467452
            Case 229
                CriticalTValue = 1.97037728332615
            Case 230
                CriticalTValue = 1.97033177327508
            Case 231
                CriticalTValue = 1.97028665928279
            Case 232
                CriticalTValue = 1.97024193620157
            Case 233
                CriticalTValue = 1.97019759897253
            Case 234
                CriticalTValue = 1.97015364262368
            Case 235
                CriticalTValue = 1.9701100622681
            Case 236
                CriticalTValue = 1.97006685310212
            Case 237
                CriticalTValue = 1.97002401040355
            Case 238
                CriticalTValue = 1.96998152952994
            Case 239
                CriticalTValue = 1.96993940591696
            ' Doubling again from 120 to 240 halves the gap once more, to 1.96990 − 1.95996 ≈
            ' 0.0099.
            Case 240
                CriticalTValue = 1.96989763507669
            Case 241
                CriticalTValue = 1.9698562125961
            Case 242
                CriticalTValue = 1.96981513413544
            Case 243
                CriticalTValue = 1.96977439542675
            Case 244
                CriticalTValue = 1.96973399227238
            Case 245
                CriticalTValue = 1.96969392054355
            Case 246
                CriticalTValue = 1.96965417617892
            Case 247
                CriticalTValue = 1.96961475518327
            Case 248
                CriticalTValue = 1.96957565362609
            Case 249
                CriticalTValue = 1.96953686764035
            Case 250
                CriticalTValue = 1.96949839342115
            Case 251
                CriticalTValue = 1.96946022722454
            Case 252
                CriticalTValue = 1.96942236536627
            Case 253
                CriticalTValue = 1.9693848042206
            Case 254
                CriticalTValue = 1.96934754021918
            Case 255
                CriticalTValue = 1.96931056984987
            Case 256
                CriticalTValue = 1.96927388965569
            Case 257
                CriticalTValue = 1.96923749623368
            Case 258
                CriticalTValue = 1.9692013862339
            Case 259
                CriticalTValue = 1.9691655563584
            Case 260
                CriticalTValue = 1.96913000336017
            Case 261
                CriticalTValue = 1.96909472404221
            Case 262
                CriticalTValue = 1.96905971525654
            Case 263
                CriticalTValue = 1.96902497390328
            Case 264
                CriticalTValue = 1.96899049692972
            Case 265
                CriticalTValue = 1.96895628132945
            Case 266
                CriticalTValue = 1.96892232414145
            Case 267
                CriticalTValue = 1.96888862244929
            Case 268
                CriticalTValue = 1.96885517338024
            Case 269
                CriticalTValue = 1.96882197410447
            Case 270
                CriticalTValue = 1.96878902183426
            Case 271
                CriticalTValue = 1.96875631382325
            Case 272
                CriticalTValue = 1.96872384736559
            Case 273
                CriticalTValue = 1.96869161979529
            Case 274
                CriticalTValue = 1.96865962848544
            Case 275
                CriticalTValue = 1.9686278708475
            Case 276
                CriticalTValue = 1.9685963443306
            Case 277
                CriticalTValue = 1.96856504642087
            Case 278
                CriticalTValue = 1.96853397464078
            Case 279
                CriticalTValue = 1.96850312654844
            Case 280
                CriticalTValue = 1.96847249973702
            Case 281
                CriticalTValue = 1.96844209183408
            Case 282
                CriticalTValue = 1.96841190050099
            Case 283
                CriticalTValue = 1.96838192343229
            Case 284
                CriticalTValue = 1.96835215835516
            Case 285
                CriticalTValue = 1.96832260302877
            Case 286
                CriticalTValue = 1.96829325524379
            Case 287
                CriticalTValue = 1.96826411282181
            Case 288
                CriticalTValue = 1.96823517361478
            Case 289
                CriticalTValue = 1.96820643550454
            Case 290
                CriticalTValue = 1.96817789640221
            Case 291
                CriticalTValue = 1.9681495542478
            Case 292
                CriticalTValue = 1.96812140700962
            Case 293
                CriticalTValue = 1.96809345268382
            Case 294
                CriticalTValue = 1.96806568929396
            Case 295
                CriticalTValue = 1.96803811489047
            Case 296
                CriticalTValue = 1.96801072755026
            Case 297
                CriticalTValue = 1.96798352537622
            Case 298
                CriticalTValue = 1.96795650649682
            Case 299
                CriticalTValue = 1.96792966906567
            ' In this range the gap to 1.95996 shrinks roughly in proportion to 1 / DOF. It is
            ' about 0.00794 at 300 and about 0.00595 at 400, a ratio of 1.33 that matches 400 /
            ' 300.
            Case 300
                CriticalTValue = 1.96790301126109
            Case 301
                CriticalTValue = 1.96787653128569
            Case 302
                CriticalTValue = 1.96785022736602
            Case 303
                CriticalTValue = 1.96782409775209
            Case 304
                CriticalTValue = 1.96779814071704
            Case 305
                CriticalTValue = 1.96777235455677
            Case 306
                CriticalTValue = 1.9677467375895
            Case 307
                CriticalTValue = 1.96772128815549
            Case 308
                CriticalTValue = 1.96769600461661
            Case 309
                CriticalTValue = 1.96767088535601
            Case 310
                CriticalTValue = 1.96764592877782
            Case 311
                CriticalTValue = 1.96762113330675
            Case 312
                CriticalTValue = 1.96759649738777
            Case 313
                CriticalTValue = 1.96757201948582
            Case 314
                CriticalTValue = 1.96754769808547
            Case 315
                CriticalTValue = 1.96752353169058
            Case 316
                CriticalTValue = 1.96749951882406
            Case 317
                CriticalTValue = 1.96747565802749
            Case 318
                CriticalTValue = 1.96745194786088
            Case 319
                CriticalTValue = 1.96742838690237
            Case 320
                CriticalTValue = 1.96740497374793
            Case 321
                CriticalTValue = 1.9673817070111
            Case 322
                CriticalTValue = 1.96735858532268
            Case 323
                CriticalTValue = 1.96733560733053
            Case 324
                CriticalTValue = 1.96731277169922
            Case 325
                CriticalTValue = 1.96729007710986
            Case 326
                CriticalTValue = 1.96726752225977
            Case 327
                CriticalTValue = 1.96724510586227
            Case 328
                CriticalTValue = 1.96722282664644
            Case 329
                CriticalTValue = 1.96720068335686
            Case 330
                CriticalTValue = 1.96717867475337
            Case 331
                CriticalTValue = 1.96715679961087
            Case 332
                CriticalTValue = 1.96713505671906
            Case 333
                CriticalTValue = 1.96711344488223
            Case 334
                CriticalTValue = 1.96709196291906
            Case 335
                CriticalTValue = 1.96707060966236
            Case 336
                CriticalTValue = 1.9670493839589
            Case 337
                CriticalTValue = 1.96702828466919
            Case 338
                CriticalTValue = 1.96700731066724
            Case 339
                CriticalTValue = 1.96698646084044
            Case 340
                CriticalTValue = 1.96696573408929
            Case 341
                CriticalTValue = 1.96694512932722
            Case 342
                CriticalTValue = 1.96692464548044
            Case 343
                CriticalTValue = 1.9669042814877
            Case 344
                CriticalTValue = 1.96688403630016
            Case 345
                CriticalTValue = 1.96686390888117
            Case 346
                CriticalTValue = 1.96684389820609
            Case 347
                CriticalTValue = 1.96682400326215
            Case 348
                CriticalTValue = 1.96680422304826
            Case 349
                CriticalTValue = 1.96678455657484
            Case 350
                CriticalTValue = 1.96676500286365
            Case 351
                CriticalTValue = 1.96674556094765
            Case 352
                CriticalTValue = 1.96672622987082
            Case 353
                CriticalTValue = 1.966707008688
            Case 354
                CriticalTValue = 1.96668789646476
            Case 355
                CriticalTValue = 1.96666889227723
            Case 356
                CriticalTValue = 1.96664999521195
            Case 357
                CriticalTValue = 1.96663120436573
            Case 358
                CriticalTValue = 1.96661251884552
            Case 359
                CriticalTValue = 1.96659393776823
            Case 360
                CriticalTValue = 1.96657546026063
            Case 361
                CriticalTValue = 1.96655708545919
            Case 362
                CriticalTValue = 1.96653881250995
            Case 363
                CriticalTValue = 1.96652064056841
            Case 364
                CriticalTValue = 1.96650256879936
            Case 365
                CriticalTValue = 1.96648459637679
            Case 366
                CriticalTValue = 1.96646672248372
            Case 367
                CriticalTValue = 1.96644894631213
            Case 368
                CriticalTValue = 1.96643126706281
            Case 369
                CriticalTValue = 1.96641368394522
            Case 370
                CriticalTValue = 1.96639619617741
            Case 371
                CriticalTValue = 1.96637880298588
            Case 372
                CriticalTValue = 1.96636150360549
            Case 373
                CriticalTValue = 1.96634429727931
            Case 374
                CriticalTValue = 1.96632718325855
            Case 375
                CriticalTValue = 1.96631016080241
            Case 376
                CriticalTValue = 1.96629322917802
            Case 377
                CriticalTValue = 1.9662763876603
            Case 378
                CriticalTValue = 1.96625963553186
            Case 379
                CriticalTValue = 1.96624297208292
            Case 380
                CriticalTValue = 1.96622639661118
            Case 381
                CriticalTValue = 1.96620990842174
            Case 382
                CriticalTValue = 1.96619350682701
            Case 383
                CriticalTValue = 1.96617719114659
            Case 384
                CriticalTValue = 1.96616096070719
            Case 385
                CriticalTValue = 1.96614481484255
            Case 386
                CriticalTValue = 1.96612875289333
            Case 387
                CriticalTValue = 1.96611277420701
            Case 388
                CriticalTValue = 1.96609687813783
            Case 389
                CriticalTValue = 1.96608106404671
            Case 390
                CriticalTValue = 1.9660653313011
            Case 391
                CriticalTValue = 1.96604967927499
            Case 392
                CriticalTValue = 1.96603410734874
            Case 393
                CriticalTValue = 1.96601861490905
            Case 394
                CriticalTValue = 1.96600320134887
            Case 395
                CriticalTValue = 1.9659878660673
            Case 396
                CriticalTValue = 1.96597260846955
            Case 397
                CriticalTValue = 1.96595742796682
            Case 398
                CriticalTValue = 1.96594232397627
            Case 399
                CriticalTValue = 1.96592729592088
            ' At 400 the value 1.96591 exceeds 1.96 by about 0.3%. With a standard error of 1.0
            ' the half-width is 1.966 instead of 1.960, a difference of 0.006.
            Case 400
                CriticalTValue = 1.96591234322946
            Case 401
                CriticalTValue = 1.96589746533652
            Case 402
                CriticalTValue = 1.96588266168219
            Case 403
                CriticalTValue = 1.96586793171221
            Case 404
                CriticalTValue = 1.96585327487781
            Case 405
                CriticalTValue = 1.96583869063564
            Case 406
                CriticalTValue = 1.96582417844774
            Case 407
                CriticalTValue = 1.96580973778144
            Case 408
                CriticalTValue = 1.96579536810932
            Case 409
                CriticalTValue = 1.96578106890912
            Case 410
                CriticalTValue = 1.9657668396637
            Case 411
                CriticalTValue = 1.96575267986095
            Case 412
                CriticalTValue = 1.96573858899377
            Case 413
                CriticalTValue = 1.96572456655998
            Case 414
                CriticalTValue = 1.96571061206225
            Case 415
                CriticalTValue = 1.96569672500807
            Case 416
                CriticalTValue = 1.96568290490967
            Case 417
                CriticalTValue = 1.965669151284
            Case 418
                CriticalTValue = 1.9656554636526
            Case 419
                CriticalTValue = 1.96564184154164
            Case 420
                CriticalTValue = 1.96562828448177
            Case 421
                CriticalTValue = 1.96561479200814
            Case 422
                CriticalTValue = 1.96560136366032
            Case 423
                CriticalTValue = 1.96558799898222
            Case 424
                CriticalTValue = 1.9655746975221
            Case 425
                CriticalTValue = 1.96556145883246
            Case 426
                CriticalTValue = 1.96554828247002
            Case 427
                CriticalTValue = 1.96553516799566
            Case 428
                CriticalTValue = 1.96552211497438
            Case 429
                CriticalTValue = 1.96550912297525
            Case 430
                CriticalTValue = 1.96549619157135
            Case 431
                CriticalTValue = 1.96548332033974
            Case 432
                CriticalTValue = 1.96547050886142
            Case 433
                CriticalTValue = 1.96545775672123
            Case 434
                CriticalTValue = 1.9654450635079
            Case 435
                CriticalTValue = 1.96543242881391
            Case 436
                CriticalTValue = 1.96541985223552
            Case 437
                CriticalTValue = 1.96540733337266
            Case 438
                CriticalTValue = 1.96539487182897
            Case 439
                CriticalTValue = 1.96538246721166
            Case 440
                CriticalTValue = 1.96537011913156
            Case 441
                CriticalTValue = 1.96535782720302
            Case 442
                CriticalTValue = 1.9653455910439
            Case 443
                CriticalTValue = 1.96533341027551
            Case 444
                CriticalTValue = 1.96532128452259
            Case 445
                CriticalTValue = 1.96530921341326
            Case 446
                CriticalTValue = 1.96529719657897
            Case 447
                CriticalTValue = 1.96528523365449
            Case 448
                CriticalTValue = 1.96527332427787
            Case 449
                CriticalTValue = 1.96526146809037
            Case 450
                CriticalTValue = 1.96524966473647
            Case 451
                CriticalTValue = 1.96523791386378
            Case 452
                CriticalTValue = 1.96522621512307
            Case 453
                CriticalTValue = 1.96521456816819
            Case 454
                CriticalTValue = 1.96520297265605
            Case 455
                CriticalTValue = 1.96519142824656
            Case 456
                CriticalTValue = 1.96517993460266
            Case 457
                CriticalTValue = 1.96516849139022
            Case 458
                CriticalTValue = 1.96515709827804
            Case 459
                CriticalTValue = 1.96514575493784
            Case 460
                CriticalTValue = 1.96513446104415
            Case 461
                CriticalTValue = 1.96512321627439
            Case 462
                CriticalTValue = 1.96511202030873
            Case 463
                CriticalTValue = 1.96510087283015
            Case 464
                CriticalTValue = 1.96508977352434
            Case 465
                CriticalTValue = 1.96507872207972
            Case 466
                CriticalTValue = 1.96506771818738
            Case 467
                CriticalTValue = 1.96505676154106
            Case 468
                CriticalTValue = 1.96504585183714
            Case 469
                CriticalTValue = 1.96503498877459
            Case 470
                CriticalTValue = 1.96502417205493
            Case 471
                CriticalTValue = 1.96501340138226
            Case 472
                CriticalTValue = 1.96500267646315
            Case 473
                CriticalTValue = 1.96499199700668
            Case 474
                CriticalTValue = 1.9649813627244
            Case 475
                CriticalTValue = 1.96497077333028
            Case 476
                CriticalTValue = 1.96496022854071
            Case 477
                CriticalTValue = 1.96494972807444
            Case 478
                CriticalTValue = 1.96493927165262
            Case 479
                CriticalTValue = 1.9649288589987
            Case 480
                CriticalTValue = 1.96491848983845
            Case 481
                CriticalTValue = 1.96490816389994
            Case 482
                CriticalTValue = 1.96489788091348
            Case 483
                CriticalTValue = 1.96488764061164
            Case 484
                CriticalTValue = 1.96487744272919
            Case 485
                CriticalTValue = 1.96486728700309
            Case 486
                CriticalTValue = 1.96485717317249
            Case 487
                CriticalTValue = 1.96484710097867
            Case 488
                CriticalTValue = 1.96483707016505
            Case 489
                CriticalTValue = 1.96482708047714
            Case 490
                CriticalTValue = 1.96481713166254
            Case 491
                CriticalTValue = 1.9648072234709
            Case 492
                CriticalTValue = 1.96479735565394
            Case 493
                CriticalTValue = 1.96478752796536
            Case 494
                CriticalTValue = 1.9647777401609
            Case 495
                CriticalTValue = 1.96476799199823
            Case 496
                CriticalTValue = 1.96475828323702
            Case 497
                CriticalTValue = 1.96474861363887
            Case 498
                CriticalTValue = 1.96473898296729
            Case 499
                CriticalTValue = 1.96472939098769
            ' 500 is the last explicit Case, so GetTValue(501) passes every entry above and lands
            ' in Case Else. The step from 500 to 501 is about 0.0000198, roughly twice the
            ' 0.0000096 step from 499 to 500.
            Case 500
                CriticalTValue = 1.96471983746737
            ' Every value outside 1 to 500 ends up here, including zero and negative degrees of
            ' freedom, and gets 1.9647 without any error. This constant sits just below the entry
            ' for 500 (1.96471983746737) and above the large-sample limit of about 1.95996.
            ' Intervals for very large samples therefore come out slightly wider than the exact t
            ' value would give.
            Case Else
                ' Traced through, GetTValue(0), GetTValue(−5) and GetTValue(10000) all return
                ' 1.9647 and leave that number in CriticalTValue. A caller that needs to reject a
                ' degrees of freedom outside 1 to 500 has to test DOF itself before calling.
                CriticalTValue = 1.9647
        End Select
        ' The same number was just stored in the shared field. Callers can use either the return
        ' value or CriticalTValue, but only until the next call overwrites it.
        Return CriticalTValue
    End Function

End Module
