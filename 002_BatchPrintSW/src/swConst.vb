Option Explicit On

''' <summary>
''' Every enum here is a bare copy of the CAD application's own numbering. The numbers, not the
''' names, reach the automation calls, so never renumber, reorder by value, or "tidy" a member. A
''' changed value still compiles but asks the application for a different flag, selection type or
''' preference.
''' </summary>
Module swConst
    'SOLIDWORKS Constant Enums

#Region " enum swComponentVisibilityState_e "
    ''' <summary>
    ''' Zero is Hidden, so an Integer or enum variable that was never set reads as Hidden, not
    ''' Visible.
    ''' </summary>
    Public Enum swComponentVisibilityState_e
        ''' <summary>
        ''' An enum variable accepts any Integer. Converted to this type, a Boolean gives -1 for
        ''' True and 0 for False, so True matches neither member and False lands on Hidden.
        ''' </summary>
        swComponentHidden = 0
        ''' <summary>
        ''' Visible is 1, the only other named value. The test "state = swComponentVisible" accepts
        ''' 1 alone, while "state &lt;&gt; swComponentHidden" also accepts unnamed numbers such as 2
        ''' or -1, so the two tests disagree on any value outside this pair.
        ''' </summary>
        swComponentVisible = 1
    End Enum

#End Region

#Region " enum swExportFlatPatternViewOptions_e "
    ''' <summary>
    ''' None is zero, so a default-initialised variable requests a flat pattern export without
    ''' removing bends. The values are single bits, so RemoveBends can be Or'ed into another option
    ''' value without disturbing it.
    ''' </summary>
    Public Enum swExportFlatPatternViewOptions_e
        ''' <summary>
        ''' Because None is zero, Or-ing it into a value changes nothing, and (opts And
        ''' swExportFlatPatternOption_None) is 0 for every opts. None therefore cannot be detected
        ''' with And; test "opts = swExportFlatPatternOption_None" or the absence of the RemoveBends
        ''' bit instead.
        ''' </summary>
        swExportFlatPatternOption_None = 0
        ''' <summary>
        ''' RemoveBends occupies bit 0. For opts = 1, (opts And
        ''' swExportFlatPatternOption_RemoveBends) &lt;&gt; 0 is True; for opts = 0 it is False,
        ''' which is the None case above.
        ''' </summary>
        swExportFlatPatternOption_RemoveBends = 1
    End Enum

#End Region

#Region " enum swMassPropertiesStatus_e "
    ''' <summary>
    ''' Only zero means success. A test such as "status &lt;&gt; swMassPropertiesStatus_OK" treats
    ''' UnknownError (1) and NoBody (2) alike. Keep separate checks if a part with no body must be
    ''' handled differently from a failed calculation.
    ''' </summary>
    Public Enum swMassPropertiesStatus_e
        ''' <summary>
        ''' A Select Case over a status should name all three members and keep a Case Else. The enum
        ''' type does not stop an unnamed Integer such as 3 from being stored and compared.
        ''' </summary>
        swMassPropertiesStatus_OK = 0
        swMassPropertiesStatus_UnknownError = 1
        ''' <summary>
        ''' NoBody is the highest value. Enum.IsDefined(GetType(swMassPropertiesStatus_e), status)
        ''' is False for anything outside 0 to 2, which gives a way to spot a status this enum does
        ''' not name.
        ''' </summary>
        swMassPropertiesStatus_NoBody = 2
    End Enum

#End Region

#Region " enum swOpenDocOptions_e "
    ''' <summary>
    ''' Each member is a distinct power of two, so options combine with Or and are tested with And.
    ''' For example, Silent Or ReadOnly gives 1 + 2 = 3, and (3 And swOpenDocOptions_ReadOnly)
    ''' &lt;&gt; 0 confirms read-only was requested. The enum has no Flags attribute, so ToString on
    ''' a combined value such as 3 returns "3", not the member names. Adding a member must use an
    ''' unused bit; reusing a bit makes two options indistinguishable.
    ''' </summary>
    Public Enum swOpenDocOptions_e
        ''' <summary>
        ''' Silent is bit 0. To clear one option from a combined value, use And Not: with opts = 3
        ''' (Silent Or ReadOnly), opts And Not swOpenDocOptions_Silent gives 2, which leaves
        ''' ReadOnly set.
        ''' </summary>
        swOpenDocOptions_Silent = 1
        swOpenDocOptions_ReadOnly = 2
        ''' <summary>
        ''' ViewOnly (4) and ReadOnly (2) are separate bits. Requesting both gives 6, and a check
        ''' for one of them says nothing about the other.
        ''' </summary>
        swOpenDocOptions_ViewOnly = 4
        swOpenDocOptions_RapidDraft = 8
        ''' <summary>
        ''' LoadModel is 16, a single bit like the rest. No member is zero, so an options value of 0
        ''' has no bit set and requests none of these behaviours.
        ''' </summary>
        swOpenDocOptions_LoadModel = 16
        swOpenDocOptions_AutoMissingConfig = 32
        ''' <summary>
        ''' OverrideDefaultLoadLightweight (64) and LoadLightweight (128) are independent bits. The
        ''' values 64 alone, 128 alone and both together (192) are three distinct numbers passed to
        ''' the application, so setting one does not set the other.
        ''' </summary>
        swOpenDocOptions_OverrideDefaultLoadLightweight = 64
        swOpenDocOptions_LoadLightweight = 128
        ''' <summary>
        ''' DontLoadHiddenComponents is the highest bit, 256. All nine members together sum to 511,
        ''' which fits easily in the Integer under the enum, so any combination can be stored
        ''' without overflow.
        ''' </summary>
        swOpenDocOptions_DontLoadHiddenComponents = 256
    End Enum

#End Region

#Region " enum swSaveAsOptions_e "
    ''' <summary>
    ''' These are single-bit values combined with Or, like the open options above. For example,
    ''' Silent Or Copy gives 1 + 2 = 3. Zero is not a member, so passing 0 means no option bit is
    ''' set. Without a Flags attribute, ToString on a combination prints the number.
    ''' </summary>
    Public Enum swSaveAsOptions_e
        ''' <summary>
        ''' Silent here and Silent in the open options both equal 1, and the two enums share every
        ''' value from 1 to 128. A number taken from the wrong enum still passes any range check but
        ''' asks for a different option; 2, for example, is ReadOnly when opening and Copy when
        ''' saving.
        ''' </summary>
        swSaveAsOptions_Silent = 1
        swSaveAsOptions_Copy = 2
        ''' <summary>
        ''' Adding SaveReferenced to Silent Or Copy gives 1 + 2 + 4 = 7, and (7 And
        ''' swSaveAsOptions_SaveReferenced) &lt;&gt; 0 confirms that the bit is set.
        ''' </summary>
        swSaveAsOptions_SaveReferenced = 4
        swSaveAsOptions_AvoidRebuildOnSave = 8
        swSaveAsOptions_UpdateInactiveViews = 16
        swSaveAsOptions_OverrideSaveEmodel = 32
        swSaveAsOptions_SaveEmodelData = 64
        ''' <summary>
        ''' DetachedDrawing is the highest save-as bit, 128, so every combination of the eight
        ''' members lies between 1 and 255.
        ''' </summary>
        swSaveAsOptions_DetachedDrawing = 128
    End Enum

#End Region

#Region " enum swSelectType_e "
    ''' <summary>
    ''' Values are not contiguous or in numeric order. Several numbers are skipped, 84 and 85 appear
    ''' after 103, and three members are negative. Never iterate a numeric range or use a value as
    ''' an array index to enumerate selection types. Use Enum.GetValues if every member is needed.
    ''' </summary>
    Public Enum swSelectType_e
        ''' <summary>
        ''' NOTHING is 0, so a variable of this type that was never set already reads as
        ''' swSelNOTHING rather than as a real selection type.
        ''' </summary>
        swSelNOTHING = 0
        ''' <summary>
        ''' The first contiguous run starts here. Every value from 1 through 81 has a name, and 26
        ''' and 72 each have two names, as noted below.
        ''' </summary>
        swSelEDGES = 1
        swSelFACES = 2
        ''' <summary>
        ''' EDGES, FACES and VERTICES are the adjacent values 1, 2 and 3, so "Case 1 To 3" in a
        ''' Select Case covers exactly these three.
        ''' </summary>
        swSelVERTICES = 3
        swSelDATUMPLANES = 4
        swSelDATUMAXES = 5
        swSelDATUMPOINTS = 6
        swSelOLEITEMS = 7
        swSelATTRIBUTES = 8
        swSelSKETCHES = 9
        swSelSKETCHSEGS = 10
        swSelSKETCHPOINTS = 11
        swSelDRAWINGVIEWS = 12
        swSelGTOLS = 13
        swSelDIMENSIONS = 14
        swSelNOTES = 15
        swSelSECTIONLINES = 16
        swSelDETAILCIRCLES = 17
        swSelSECTIONTEXT = 18
        swSelSHEETS = 19
        swSelCOMPONENTS = 20
        swSelMATES = 21
        swSelBODYFEATURES = 22
        swSelREFCURVES = 23
        swSelEXTSKETCHSEGS = 24
        swSelEXTSKETCHPOINTS = 25
        swSelHELIX = 26
        ''' <summary>
        ''' This shares 26 with swSelHELIX above. Both names compare equal, and Enum.ToString or
        ''' Enum.GetName on 26 yields only one of them. Do not rely on which name comes back when
        ''' logging or mapping names from a returned type.
        ''' </summary>
        swSelREFERENCECURVES = 26
        ''' <summary>
        ''' Numbering resumes at 27 right after the shared value 26. The second name takes no value
        ''' of its own, so the members below keep their numbers.
        ''' </summary>
        swSelREFSURFACES = 27
        swSelCENTERMARKS = 28
        swSelINCONTEXTFEAT = 29
        swSelMATEGROUP = 30
        swSelBREAKLINES = 31
        swSelINCONTEXTFEATS = 32
        swSelMATEGROUPS = 33
        swSelSKETCHTEXT = 34
        swSelSFSYMBOLS = 35
        swSelDATUMTAGS = 36
        swSelCOMPPATTERN = 37
        swSelWELDS = 38
        swSelCTHREADS = 39
        swSelDTMTARGS = 40
        swSelPOINTREFS = 41
        swSelDCABINETS = 42
        swSelEXPLVIEWS = 43
        swSelEXPLSTEPS = 44
        swSelEXPLLINES = 45
        swSelSILHOUETTES = 46
        swSelCONFIGURATIONS = 47
        swSelOBJHANDLES = 48
        swSelARROWS = 49
        swSelZONES = 50
        swSelREFEDGES = 51
        swSelREFFACES = 52
        swSelREFSILHOUETTE = 53
        swSelBOMS = 54
        swSelEQNFOLDER = 55
        swSelSKETCHHATCH = 56
        swSelIMPORTFOLDER = 57
        swSelVIEWERHYPERLINK = 58
        swSelMIDPOINTS = 59
        swSelCUSTOMSYMBOLS = 60
        swSelCOORDSYS = 61
        swSelDATUMLINES = 62
        swSelROUTECURVES = 63
        swSelBOMTEMPS = 64
        swSelROUTEPOINTS = 65
        swSelCONNECTIONPOINTS = 66
        swSelROUTESWEEPS = 67
        swSelPOSGROUP = 68
        swSelBROWSERITEM = 69
        swSelFABRICATEDROUTE = 70
        swSelSKETCHPOINTFEAT = 71
        swSelEMPTYSPACE = 72
        ''' <summary>
        ''' This shares 72 with swSelEMPTYSPACE. A Select Case with both names as separate cases
        ''' matches only the first, so the second branch is never reached.
        ''' </summary>
        swSelCOMPSDONTOVERRIDE = 72
        ''' <summary>
        ''' LIGHTS resumes at 73 after the shared 72, and the unbroken run continues to 81.
        ''' </summary>
        swSelLIGHTS = 73
        swSelWIREBODIES = 74
        ''' <summary>
        ''' SURFACEBODIES (75) and SOLIDBODIES (76) are distinct from SURFBODIESFIRST (78) and
        ''' SOLIDBODIESFIRST (81). A check for bodies that names only one member of each pair misses
        ''' the other value.
        ''' </summary>
        swSelSURFACEBODIES = 75
        swSelSOLIDBODIES = 76
        swSelFRAMEPOINT = 77
        swSelSURFBODIESFIRST = 78
        swSelMANIPULATORS = 79
        swSelPICTUREBODIES = 80
        swSelSOLIDBODIESFIRST = 81
        ''' <summary>
        ''' The numbers jump from 81 to 86 here. Values 82 and 83 have no name, so a returned 82 or
        ''' 83 passes through ToString as a bare number.
        ''' </summary>
        swSelDOWELSYMS = 86
        ''' <summary>
        ''' EXTSKETCHTEXT is 88, and 87, between it and DOWELSYMS at 86, has no name.
        ''' </summary>
        swSelEXTSKETCHTEXT = 88
        ''' <summary>
        ''' BLOCKINST is 93, so 89 to 92 are unnamed. The gap at 94 is filled further down by
        ''' swSelFTRFOLDER.
        ''' </summary>
        swSelBLOCKINST = 93
        ''' <summary>
        ''' From 95 to 103 the values here skip 97, 98, 101 and 102. All four are assigned in the
        ''' out-of-order block below, so together the two blocks form an unbroken run from 93 to
        ''' 107.
        ''' </summary>
        swSelSKETCHREGION = 95
        swSelSKETCHCONTOUR = 96
        swSelBLOCKDEF = 99
        swSelCENTERMARKSYMS = 100
        swSelCENTERLINES = 103
        ''' <summary>
        ''' These members are listed out of numeric order but their values do not collide with those
        ''' above. When adding a member, check the whole list for the value, not just the
        ''' neighbouring lines.
        ''' </summary>
        swSelLEADERS = 84
        ''' <summary>
        ''' SKETCHBITMAP (85) and LEADERS (84) fill the values just before DOWELSYMS at 86, which
        ''' leaves 82 and 83 as the only unnamed values between 81 and 87.
        ''' </summary>
        swSelSKETCHBITMAP = 85
        ''' <summary>
        ''' FTRFOLDER, 94, lies between BLOCKINST (93) and SKETCHREGION (95) by value, even though
        ''' it is listed far from them.
        ''' </summary>
        swSelFTRFOLDER = 94
        swSelBOMFEATURES = 97
        swSelANNOTATIONTABLES = 98
        swSelSIMULATION = 101
        swSelSIMELEMENT = 102
        ''' <summary>
        ''' HOLETABLEFEATS, 104, continues numerically from CENTERLINES (103), and the run goes on
        ''' unbroken to 107.
        ''' </summary>
        swSelHOLETABLEFEATS = 104
        swSelHOLETABLEAXES = 105
        swSelWELDMENT = 106
        swSelSUBWELDFOLDER = 107
        ''' <summary>
        ''' EXCLUDEMANIPULATORS is 111, and 108 to 110 are unnamed.
        ''' </summary>
        swSelEXCLUDEMANIPULATORS = 111
        ''' <summary>
        ''' REVISIONTABLE is 113, and 112 has no name.
        ''' </summary>
        swSelREVISIONTABLE = 113
        swSelSUBSKETCHINST = 114
        swSelWELDMENTTABLEFEATS = 116
        swSelBODYFOLDER = 118
        swSelREVISIONTABLEFEAT = 119
        swSelSUBATOMFOLDER = 121
        swSelWELDBEADS = 122
        swSelEMBEDLINKDOC = 123
        swSelJOURNAL = 124
        swSelDOCSFOLDER = 125
        swSelCOMMENTSFOLDER = 126
        swSelCOMMENT = 127
        ''' <summary>
        ''' CAMERAS is 136. The run 121 to 127 ends at COMMENT, and 128 to 135 have no name.
        ''' </summary>
        swSelCAMERAS = 136
        swSelMATESUPPLEMENT = 138
        swSelANNOTATIONVIEW = 139
        ''' <summary>
        ''' GENERALTABLEFEAT is 142. The values 137, 140 and 141 between here and CAMERAS are
        ''' unnamed.
        ''' </summary>
        swSelGENERALTABLEFEAT = 142
        ''' <summary>
        ''' SUBSKETCHDEF, 154, is the largest value in the enum, and 143 to 153 are unnamed.
        ''' </summary>
        swSelSUBSKETCHDEF = 154
        ''' <summary>
        ''' The negative members sit below swSelNOTHING. A check such as "type &gt; 0" to mean
        ''' "something is selected" also excludes these, and "type &gt;= 0" lets swSelNOTHING
        ''' through.
        ''' </summary>
        swSelEVERYTHING = -3
        ''' <summary>
        ''' Enum.GetValues sorts members by their unsigned binary value, so -3, -2 and -1 come out
        ''' after 154, at the end, not before swSelNOTHING. Sort the numbers as signed Integers if
        ''' ascending order matters.
        ''' </summary>
        swSelLOCATIONS = -2
        ''' <summary>
        ''' UNSUPPORTED, -1, is the negative value closest to zero. The test "type &lt; 0" groups it
        ''' with EVERYTHING and LOCATIONS, so a check for an unsupported type alone must compare
        ''' with -1.
        ''' </summary>
        swSelUNSUPPORTED = -1
    End Enum

#End Region

#Region " enum swUserPreferenceDoubleValue_e "
    ''' <summary>
    ''' These are identifiers of double-valued preferences, not the values themselves. A member
    ''' passed as the preference id selects which setting is read or written, and the setting's
    ''' value is a separate Double.
    ''' </summary>
    Public Enum swUserPreferenceDoubleValue_e
        ''' <summary>
        ''' NoteFontHeight has id 0, so an id variable of this type that was never set addresses the
        ''' note font height setting.
        ''' </summary>
        swDetailingNoteFontHeight = 0
        swDetailingDimFontHeight = 1
        swSTLDeviation = 2
        swSTLAngleTolerance = 3
        ''' <summary>
        ''' The three spin-box increment ids are 4 for metric length, 5 for English length and 6 for
        ''' angle. Code that picks one by unit system chooses between 4 and 5.
        ''' </summary>
        swSpinBoxMetricLengthIncrement = 4
        swSpinBoxEnglishLengthIncrement = 5
        swSpinBoxAngleIncrement = 6
        swMaterialPropertyDensity = 7
        swTiffPrintPaperWidth = 8
        swTiffPrintPaperHeight = 9
        ''' <summary>
        ''' The drawing-paper names reuse 8 and 9 from the two lines above, with width and height
        ''' the other way round. The number picks the setting, so swTiffPrintDrawingPaperHeight and
        ''' swTiffPrintPaperWidth address the same preference. Pick names by the value they carry.
        ''' </summary>
        swTiffPrintDrawingPaperHeight = 8
        ''' <summary>
        ''' swTiffPrintDrawingPaperWidth is 9, the same id as swTiffPrintPaperHeight. Writing a
        ''' width through this name and a height through the other changes one setting twice.
        ''' </summary>
        swTiffPrintDrawingPaperWidth = 9
        ''' <summary>
        ''' Unique ids resume at 10 after the two reused values. The duplicates take no number of
        ''' their own, so every id from here on is unaffected by them.
        ''' </summary>
        swDetailingCenterlineExtension = 10
        swDetailingBreakLineGap = 11
        swDetailingCenterMarkSize = 12
        swDetailingWitnessLineGap = 13
        swDetailingWitnessLineExtension = 14
        swDetailingObjectToDimOffset = 15
        swDetailingDimToDimOffset = 16
        ''' <summary>
        ''' The four tolerance limits run from 17 to 20 in max, min order, with the linear pair
        ''' first and the angular pair second.
        ''' </summary>
        swDetailingMaxLinearToleranceValue = 17
        swDetailingMinLinearToleranceValue = 18
        swDetailingMaxAngularToleranceValue = 19
        swDetailingMinAngularToleranceValue = 20
        swDetailingToleranceTextScale = 21
        swDetailingToleranceTextHeight = 22
        swDetailingNoteBentLeaderLength = 23
        ''' <summary>
        ''' The arrow ids run 24 to 26 as height, width, length, and the section-arrow ids repeat
        ''' that order at 27 to 29, three higher. For example, swDetailingArrowWidth is 25 and
        ''' swDetailingSectionArrowWidth is 28.
        ''' </summary>
        swDetailingArrowHeight = 24
        swDetailingArrowWidth = 25
        swDetailingArrowLength = 26
        swDetailingSectionArrowHeight = 27
        swDetailingSectionArrowWidth = 28
        swDetailingSectionArrowLength = 29
        swGridMajorSpacing = 30
        swSnapToAngleValue = 31
        swImageQualityShadedDeviation = 32
        ''' <summary>
        ''' The default sheet scale is held under two ids, numerator 33 and denominator 34, so
        ''' setting the scale takes one call per id.
        ''' </summary>
        swDrawingDefaultSheetScaleNumerator = 33
        swDrawingDefaultSheetScaleDenominator = 34
        swDrawingDetailViewScale = 35
        swViewRotationArrowKeys = 36
        swMateAnimationSpeed = 37
        swViewAnimationSpeed = 38
        swDetailingDimBentLeaderLength = 39
        swMaterialPropertyCrosshatchScale = 40
        swMaterialPropertyCrosshatchAngle = 41
        swDrawingAreaHatchScale = 42
        swDrawingAreaHatchAngle = 43
        ''' <summary>
        ''' The four printer margins are the contiguous ids 44 to 47, in top, bottom, left, right
        ''' order.
        ''' </summary>
        swPageSetupPrinterTopMargin = 44
        swPageSetupPrinterBottomMargin = 45
        swPageSetupPrinterLeftMargin = 46
        swPageSetupPrinterRightMargin = 47
        ''' <summary>
        ''' The eight printer line-weight ids run from 48 to 55 with no gap: Thin, Normal, Thick,
        ''' then Thick2 to Thick6. A loop from 48 to 55 visits each of them.
        ''' </summary>
        swPageSetupPrinterThinLineWeight = 48
        swPageSetupPrinterNormalLineWeight = 49
        swPageSetupPrinterThickLineWeight = 50
        swPageSetupPrinterThick2LineWeight = 51
        swPageSetupPrinterThick3LineWeight = 52
        swPageSetupPrinterThick4LineWeight = 53
        swPageSetupPrinterThick5LineWeight = 54
        swPageSetupPrinterThick6LineWeight = 55
        swPageSetupPrinterDrawingScale = 56
        swPageSetupPrinterPartAsmScale = 57
        ''' <summary>
        ''' CustomizedImportTolerance is 58, the last id before the unnamed 59.
        ''' </summary>
        swCustomizedImportTolerance = 58
        ''' <summary>
        ''' The numbering skips 59 here. Code that walks the ids from 0 to swViewTransitionIsolate
        ''' hits an unnamed value partway through.
        ''' </summary>
        swDetailingBalloonBentLeaderLength = 60
        swBOMControlSplitHeight = 61
        ''' <summary>
        ''' Annotation text scale also uses a numerator and denominator pair, ids 62 and 63, like
        ''' the sheet scale at 33 and 34.
        ''' </summary>
        swAnnotationTextScaleNumerator = 62
        swAnnotationTextScaleDenominator = 63
        swDetailingDimBreakGap = 64
        ''' <summary>
        ''' The five curvature ids run from 65 to 69. Because swCurvatureValue1 is 65, value n has
        ''' id 64 + n; value 3, for example, is 67.
        ''' </summary>
        swCurvatureValue1 = 65
        swCurvatureValue2 = 66
        swCurvatureValue3 = 67
        swCurvatureValue4 = 68
        swCurvatureValue5 = 69
        swDetailingBreakLineExtension = 70
        swDetailingToleranceFitTolTextScale = 71
        swDetailingToleranceFitTolTextHeight = 72
        ''' <summary>
        ''' The six advanced document colour ids run from 73 to 78 in the order ambient, diffuse,
        ''' specularity, shininess, transparency, emission.
        ''' </summary>
        swDocumentColorAdvancedAmbient = 73
        swDocumentColorAdvancedDiffuse = 74
        swDocumentColorAdvancedSpecularity = 75
        swDocumentColorAdvancedShininess = 76
        swDocumentColorAdvancedTransparency = 77
        swDocumentColorAdvancedEmission = 78
        swDxfOutputScaleFactor = 79
        swHoleTableTagAngle = 80
        swHoleTableTagOffset = 81
        swDetailingMaxWitnessLineLength = 82
        swDrawingKeyboardMovementIncrement = 83
        swSketchSnapsAngleValue = 84
        swDxfMergingDistance = 85
        swDetailingDimRadialSnapAngle = 86
        swViewTransitionHideShowComponent = 87
        ''' <summary>
        ''' ViewTransitionIsolate, 88, is the largest id. Every id from 0 to 88 except 59 has a
        ''' name.
        ''' </summary>
        swViewTransitionIsolate = 88
    End Enum

#End Region

#Region " enum swUserPreferenceIntegerValue_e "
    ''' <summary>
    ''' These are identifiers of integer-valued preferences. Zero is swDxfVersion, so an unset id
    ''' variable silently addresses the DXF version setting.
    ''' </summary>
    Public Enum swUserPreferenceIntegerValue_e
        ''' <summary>
        ''' Because 0 is a real id in this enum, code cannot use 0 to mean that no preference was
        ''' chosen; it needs a separate flag or a Nullable for that.
        ''' </summary>
        swDxfVersion = 0
        swDxfOutputFonts = 1
        swDxfMappingFileIndex = 2
        swAutoSaveInterval = 3
        swResolveLightweight = 4
        swAcisOutputVersion = 5
        swTiffScreenOrPrintCapture = 6
        swTiffImageType = 7
        swTiffCompressionScheme = 8
        swTiffPrintDPI = 9
        swTiffPrintPaperSize = 10
        swTiffPrintScaleFactor = 11
        swCreateBodyFromSurfacesOption = 12
        swDetailingDimensionStandard = 13
        swDetailingDualDimPosition = 14
        swDetailingDimTrailingZero = 15
        swDetailingArrowStyleForDimensions = 16
        swDetailingDimensionArrowPosition = 17
        swDetailingLinearDimLeaderStyle = 18
        swDetailingRadialDimLeaderStyle = 19
        swDetailingAngularDimLeaderStyle = 20
        swDetailingLinearToleranceStyle = 21
        swDetailingAngularToleranceStyle = 22
        swDetailingToleranceTextSizing = 23
        ''' <summary>
        ''' The six precision ids run from 24 to 29 as pairs of dimension then tolerance: linear 24
        ''' and 25, alternate linear 26 and 27, angular 28 and 29.
        ''' </summary>
        swDetailingLinearDimPrecision = 24
        swDetailingLinearTolPrecision = 25
        swDetailingAltLinearDimPrecision = 26
        swDetailingAltLinearTolPrecision = 27
        swDetailingAngularDimPrecision = 28
        swDetailingAngularTolPrecision = 29
        swDetailingNoteTextAlignment = 30
        swDetailingNoteLeaderSide = 31
        swDetailingBalloonStyle = 32
        swDetailingBalloonFit = 33
        swDetailingBOMBalloonStyle = 34
        swDetailingBOMBalloonFit = 35
        swDetailingBOMUpperText = 36
        swDetailingBOMLowerText = 37
        swDetailingArrowStyleForEdgeVertexAttachment = 38
        swDetailingArrowStyleForFaceAttachment = 39
        swDetailingArrowStyleForUnattached = 40
        swDetailingVirtualSharpStyle = 41
        swGridMinorLinesPerMajor = 42
        swSnapPointsPerMinor = 43
        swImageQualityShaded = 44
        swImageQualityWireframe = 45
        swImageQualityWireframeValue = 46
        ''' <summary>
        ''' Linear unit ids run from 47 to 50 and angular ones are 51 and 52. The dual-linear set at
        ''' 254 to 257 repeats the four linear ids in the same order, 207 higher;
        ''' swUnitsLinearDecimalPlaces is 49 and swUnitsDualLinearDecimalPlaces is 256.
        ''' </summary>
        swUnitsLinear = 47
        swUnitsLinearDecimalDisplay = 48
        swUnitsLinearDecimalPlaces = 49
        swUnitsLinearFractionDenominator = 50
        swUnitsAngular = 51
        swUnitsAngularDecimalPlaces = 52
        ''' <summary>
        ''' From 53 to 74 the line-font ids come in thickness and style pairs, with thickness on the
        ''' odd id and style on the next even id; dimensions, for example, use 63 and 64.
        ''' </summary>
        swLineFontVisibleEdgesThickness = 53
        swLineFontVisibleEdgesStyle = 54
        swLineFontHiddenEdgesThickness = 55
        swLineFontHiddenEdgesStyle = 56
        swLineFontSketchCurvesThickness = 57
        swLineFontSketchCurvesStyle = 58
        swLineFontDetailCircleThickness = 59
        swLineFontDetailCircleStyle = 60
        swLineFontSectionLineThickness = 61
        swLineFontSectionLineStyle = 62
        swLineFontDimensionsThickness = 63
        swLineFontDimensionsStyle = 64
        swLineFontConstructionCurvesThickness = 65
        swLineFontConstructionCurvesStyle = 66
        swLineFontCrosshatchThickness = 67
        swLineFontCrosshatchStyle = 68
        swLineFontTangentEdgesThickness = 69
        swLineFontTangentEdgesStyle = 70
        swLineFontDetailBorderThickness = 71
        swLineFontDetailBorderStyle = 72
        swLineFontCosmeticThreadThickness = 73
        swLineFontCosmeticThreadStyle = 74
        swStepAP = 75
        swHiddenEdgeDisplayDefault = 76
        swTangentEdgeDisplayDefault = 77
        swSTLQuality = 78
        swDrawingProjectionType = 79
        swDrawingPrintCrosshatchOutOfDateViews = 80
        swPerformanceAssemRebuildOnLoad = 81
        swLoadExternalReferences = 82
        swIGESRepresentation = 83
        swIGESSystem = 84
        swIGESCurveRepresentation = 85
        swViewRotationMouseSpeed = 86
        swBackupCopiesPerDocument = 87
        swCheckForOutOfDateLightweightComponents = 88
        swParasolidOutputVersion = 89
        ''' <summary>
        ''' This later pair starts on an even id, 90 and 91, so the odd-even rule of the pairs above
        ''' does not hold here. In every pair shown the style id is still the thickness id plus one,
        ''' as 92 and 93, 187 and 188, and 199 and 200 also show.
        ''' </summary>
        swLineFontHideTangentEdgeThickness = 90
        swLineFontHideTangentEdgeStyle = 91
        swLineFontViewArrowThickness = 92
        swLineFontViewArrowStyle = 93
        swEdgesHiddenEdgeDisplay = 94
        swEdgesTangentEdgeDisplay = 95
        swEdgesShadedModeDisplay = 96
        swDetailingBOMStackedBalloonStyle = 97
        swDetailingBOMStackedBalloonFit = 98
        ''' <summary>
        ''' System colour ids run unbroken from 99 to 132, and 111 also carries a second name
        ''' further down.
        ''' </summary>
        swSystemColorsViewportBackground = 99
        swSystemColorsTopGradientColor = 100
        swSystemColorsBottomGradientColor = 101
        swSystemColorsDynamicHighlight = 102
        swSystemColorsHighlight = 103
        swSystemColorsSelectedItem1 = 104
        swSystemColorsSelectedItem2 = 105
        swSystemColorsSelectedItem3 = 106
        swSystemColorsSelectedFaceShaded = 107
        swSystemColorsDrawingsVisibleModelEdge = 108
        swSystemColorsDrawingsHiddenModelEdge = 109
        swSystemColorsDrawingsPaperBorder = 110
        swSystemColorsDrawingsPaperShadow = 111
        swSystemColorsImportedDrivingAnnotation = 112
        swSystemColorsImportedDrivenAnnotation = 113
        swSystemColorsSketchOverDefined = 114
        swSystemColorsSketchFullyDefined = 115
        swSystemColorsSketchUnderDefined = 116
        swSystemColorsSketchInvalidGeometry = 117
        swSystemColorsSketchNotSolved = 118
        swSystemColorsGridLinesMinor = 119
        swSystemColorsGridLinesMajor = 120
        swSystemColorsConstructionGeometry = 121
        swSystemColorsDanglingDimension = 122
        swSystemColorsText = 123
        swSystemColorsAssemblyEditPart = 124
        swSystemColorsAssemblyEditPartHiddenLines = 125
        swSystemColorsAssemblyNonEditPart = 126
        swSystemColorsInactiveEntity = 127
        swSystemColorsTemporaryGraphics = 128
        swSystemColorsTemporaryGraphicsShaded = 129
        swSystemColorsActiveSelectionListBox = 130
        swSystemColorsSurfacesOpenEdge = 131
        swSystemColorsTreeViewBackground = 132
        ''' <summary>
        ''' AcisOutputUnits, 133, interrupts the colour ids, which resume with ShadedEdge at 134. Do
        ''' not treat the whole range 99 to 134 as colours.
        ''' </summary>
        swAcisOutputUnits = 133
        swSystemColorsShadedEdge = 134
        swDxfOutputLineStyles = 135
        swDxfOutputNoScale = 136
        ''' <summary>
        ''' The numbering skips 137 between the DXF and page-setup ids. Ids are not contiguous and
        ''' must not be generated by counting.
        ''' </summary>
        swPageSetupPrinterOrientation = 138
        swPageSetupPrinterDrawingColor = 139
        swImportCheckAndRepair = 140
        swUseCustomizedImportTolerance = 141
        swStepExportPreference = 142
        swEdgesInContextEditTransparencyType = 143
        swEdgesInContextEditTransparency = 144
        swPlaneDisplayFrontFaceColor = 145
        swPlaneDisplayBackFaceColor = 146
        swPlaneDisplayTransparency = 147
        swPlaneDisplayIntersectionLineColor = 148
        swDetailingDatumDisplayType = 149
        swBOMConfigurationAnchorType = 150
        swBOMConfigurationWhatToShow = 151
        swBOMControlMissingRowDisplay = 152
        swBOMControlSplitDirection = 153
        swDetailingChamferDimLeaderStyle = 154
        swDetailingChamferDimTextStyle = 155
        swDetailingChamferDimXStyle = 156
        ''' <summary>
        ''' Feature colour ids run from 157 to 183 with no gap. Later feature colours at 225 to 227
        ''' and 229 lie outside this range, so a range check from 157 to 183 misses them.
        ''' </summary>
        swDocumentColorFeatBend = 157
        swDocumentColorFeatBoss = 158
        swDocumentColorFeatCavity = 159
        swDocumentColorFeatChamfer = 160
        swDocumentColorFeatCut = 161
        swDocumentColorFeatLoftCut = 162
        swDocumentColorFeatSurfCut = 163
        swDocumentColorFeatSweepCut = 164
        swDocumentColorFeatWeldBead = 165
        swDocumentColorFeatExtrude = 166
        swDocumentColorFeatFillet = 167
        swDocumentColorFeatHole = 168
        swDocumentColorFeatLibrary = 169
        swDocumentColorFeatLoft = 170
        swDocumentColorFeatMidSurface = 171
        swDocumentColorFeatPattern = 172
        swDocumentColorFeatRefSurface = 173
        swDocumentColorFeatRevolution = 174
        swDocumentColorFeatShell = 175
        swDocumentColorFeatDerivedPart = 176
        swDocumentColorFeatSweep = 177
        swDocumentColorFeatThicken = 178
        swDocumentColorFeatRib = 179
        swDocumentColorFeatDome = 180
        swDocumentColorFeatForm = 181
        swDocumentColorFeatShape = 182
        swDocumentColorFeatReplaceFace = 183
        ''' <summary>
        ''' The document colour ids for wireframe, shading and hidden are 184 to 186, directly after
        ''' the feature colour run.
        ''' </summary>
        swDocumentColorWireFrame = 184
        swDocumentColorShading = 185
        swDocumentColorHidden = 186
        swLineFontExplodedLinesThickness = 187
        swLineFontExplodedLinesStyle = 188
        ''' <summary>
        ''' The reference triad axis colours are 189, 190 and 191, for X, Y and Z.
        ''' </summary>
        swSystemColorsRefTriadX = 189
        swSystemColorsRefTriadY = 190
        swSystemColorsRefTriadZ = 191
        swAcisOutputGeometryPreference = 192
        swSystemColorsDTDim = 193
        ''' <summary>
        ''' The large-assembly ids from 194 to 198 are contiguous, and swLargeAsmLevelOfDetail at
        ''' 234 is separate from them.
        ''' </summary>
        swLargeAsmModeThreshold = 194
        swLargeAsmModeAutoActivate = 195
        swLargeAsmModeCheckOutOfDateLightweight = 196
        swLargeAsmModeAutoRecoverCount = 197
        swLargeAsmModeDisplayModeForNewDrawViews = 198
        swLineFontBreakLineThickness = 199
        swLineFontBreakLineStyle = 200
        swSaveAssemblyAsPartOptions = 201
        swDetailingDimensionTextAlignmentVertical = 202
        swDetailingDimensionTextAlignmentHorizontal = 203
        swDetailingToleranceFitTolTextSizing = 204
        swImportUnitPreference = 205
        swImportCurvePreference = 206
        swImportUseBrep = 207
        swImportStlVrmlModelType = 208
        swSystemColorsSelectedItem4 = 209
        ''' <summary>
        ''' This reuses 111, already swSystemColorsDrawingsPaperShadow. The two names address the
        ''' same preference, and ToString on 111 returns only one of them.
        ''' </summary>
        swSystemColorsDrawingsSheetBorder = 111
        ''' <summary>
        ''' Ids resume at 210, directly after swSystemColorsSelectedItem4 at 209, so the reused 111
        ''' leaves no hole in the sequence.
        ''' </summary>
        swImportStlVrmlUnits = 210
        swExportStlUnits = 211
        swExportVrmlUnits = 212
        swSystemColorsSketchInactive = 213
        swExternalReferencesUpdateOutOfDateLinkedDesignTable = 214
        swSystemColorsTreeItemNormal = 215
        swSystemColorsTreeItemSelected = 216
        swSystemColorsDrawingsPaper = 217
        swSystemColorsDrawingsBackground = 218
        swSystemColorsDrawingsViewBorder = 219
        swDetailingNotesLeaderStyle = 220
        swSystemColorsDrawingsLockedFocus = 221
        swRevisionTableTagStyle = 222
        swRevisionTableSymbolShape = 223
        swBomTableZeroQuantityDisplay = 224
        swDocumentColorFeatStructuralMember = 225
        swDocumentColorFeatGusset = 226
        swDocumentColorFeatEndCap = 227
        swDetailingAutoBalloonLayout = 228
        swDocumentColorFeatWrap = 229
        swRebuildOnActivation = 230
        swSystemColorsImportedAnnotation = 231
        swSystemColorsNonImportedAnnotation = 232
        swLevelOfDetail = 233
        swLargeAsmLevelOfDetail = 234
        swPropertyManagerColorDivider = 235
        swCollabCheckReadOnlyModifiedInterval = 236
        swEdrawingsSaveAsSelectionOption = 237
        swHoleTableOriginStandard = 238
        swHoleTableTagStyle = 239
        swHoleTableHoleLocationPrecision = 240
        ''' <summary>
        ''' View-label ids come in blocks of four, in the order Name, Label, Scale, Delimiter:
        ''' detail starts at 241, section at 245 and auxiliary at 249. A field's id is the block
        ''' start plus its position, so section Scale is 245 + 2 = 247.
        ''' </summary>
        swDetailingDetailViewLabels_Name = 241
        swDetailingDetailViewLabels_Label = 242
        swDetailingDetailViewLabels_Scale = 243
        swDetailingDetailViewLabels_Delimiter = 244
        swDetailingSectionViewLabels_Name = 245
        swDetailingSectionViewLabels_Label = 246
        swDetailingSectionViewLabels_Scale = 247
        swDetailingSectionViewLabels_Delimiter = 248
        swDetailingAuxViewLabels_Name = 249
        swDetailingAuxViewLabels_Label = 250
        swDetailingAuxViewLabels_Scale = 251
        swDetailingAuxViewLabels_Delimiter = 252
        swDxfMultiSheetOption = 253
        swUnitsDualLinear = 254
        swUnitsDualLinearDecimalDisplay = 255
        swUnitsDualLinearDecimalPlaces = 256
        swUnitsDualLinearFractionDenominator = 257
        ''' <summary>
        ''' Mass-property unit ids run from 258 to 261 as length, mass, volume and decimal places.
        ''' </summary>
        swUnitsMassPropLength = 258
        swUnitsMassPropMass = 259
        swUnitsMassPropVolume = 260
        swUnitsMassPropDecimalPlaces = 261
        swUnitsForce = 262
        swUnitSystem = 263
        swBendNoteStyle = 264
        swDetailingLeadingZero = 265
        swDetailingToleranceFitTolDisplayLinear = 266
        swDetailingToleranceFitTolDisplayAngular = 267
        swMaterialPropertyAreaHatchFillStyle = 268
        swDrawingAreaHatchFillStyle = 269
        swPerformanceViewsToDraftQuality = 270
        swFeatureManagerDisplayWarnings = 271
        swSheetMetalColorBendLinesUp = 272
        swSheetMetalColorBendLinesDown = 273
        swSheetMetalColorFormFeature = 274
        swSheetMetalColorBendLinesHems = 275
        swSheetMetalColorModelEdges = 276
        swSystemColorsDimsNotMarkedForDrawing = 277
        swSystemColorsAsmInterferenceVolume = 278
        swSystemColorsSwiftAnnotations = 279
        swSystemColorsSwiftUnderConstrained = 280
        swSystemColorsSwiftFullyConstrained = 281
        swSystemColorsSwiftOverConstrained = 282
        swSystemColorsToleranceAnalysisDim = 283
        swSystemColorsPropertyManagerColor = 284
        ''' <summary>
        ''' The PropertyManager colour ids run from 285 to 294. swPropertyManagerColorDivider at 235
        ''' and swSystemColorsPropertyManagerColor at 284 share the stem but lie outside this run.
        ''' </summary>
        swPropertyManagerColorBackground = 285
        swPropertyManagerColorActiveClosedDivider = 286
        swPropertyManagerColorEditBox = 287
        swPropertyManagerColorEditText = 288
        swPropertyManagerColorLabelAndIcon = 289
        swPropertyManagerColorTitle = 290
        swPropertyManagerColorOuterBorder = 291
        swPropertyManagerColorInnerBorder = 292
        swPropertyManagerColorTopBorder = 293
        swPropertyManagerColorImportantMessage = 294
        swSystemColorsHiddenEdgeSelectionShow = 295
        swDetailingForeshortenedDiameterStyle = 296
        swRevisionTableMultipleSheetStyle = 297
        swUndoStepsMaximum = 298
        swDetailingDimFractionStyle = 299
        swDetailingDimFractionScaleIndex = 300
        swAutoSaveIntervalMode = 301
        swBackupRemoveInterval = 302
        swSaveReminderInterval = 303
        swSaveReminderIntervalMode = 304
        swColorsBackgroundAppearance = 305
        swRebuildErrorAction = 306
        swSheetMetalColorFlatPatternSketch = 307
        ''' <summary>
        ''' The end-cap ids from 308 to 310 are separate from the thickness and style pairs for the
        ''' same lines; visible edges, for example, use 53, 54 and 308.
        ''' </summary>
        swLineFontVisibleEdgesEndCap = 308
        swLineFontHiddenEdgesEndCap = 309
        swLineFontSketchCurvesEndCap = 310
        swDetailingDimXpertChamferScheme = 311
        swDetailingDimXpertSlotScheme = 312
        swDetailingDimXpertFilletOptions = 313
        swDetailingDimXpertChamferOptions = 314
        swSystemColorsGhostSelColor = 315
        ''' <summary>
        ''' Values 316 and 317 are skipped before the FeatureManager visibility ids. A loop that
        ''' assumes every integer up to 339 has a name meets gaps here.
        ''' </summary>
        swFeatureManagerBlocksVisibility = 318
        swFeatureManagerDesignBinderVisibility = 319
        swFeatureManagerAnnotationsVisibility = 320
        swFeatureManagerLightsVisibility = 321
        swFeatureManagerSolidBodiesVisibility = 322
        swFeatureManagerSurfaceBodiesVisibility = 323
        swFeatureManagerEquationsVisibility = 324
        swFeatureManagerMaterialVisibility = 325
        swFeatureManagerDefaultPlanesVisibility = 326
        swFeatureManagerOriginVisibility = 327
        swFeatureManagerMateReferencesVisibility = 328
        swFeatureManagerDesignTableVisibility = 329
        swSearchResultsPerPage = 330
        swSearchMaxResultsPerDataSource = 331
        ''' <summary>
        ''' From 332 to 338 the ids give force decimal places, then unit and decimal-place pairs for
        ''' energy, power and time. swUnitsForce itself is 262, far from its decimal-places id.
        ''' </summary>
        swUnitsForceDecimalPlaces = 332
        swUnitsEnergyUnits = 333
        swUnitsEnergyDecimalPlaces = 334
        swUnitsPowerUnits = 335
        swUnitsPowerDecimalPlaces = 336
        swUnitsTimeUnits = 337
        swUnitsTimeDecimalPlaces = 338
        ''' <summary>
        ''' InactiveHandles, 339, is the largest id in this enum.
        ''' </summary>
        swSystemColorsInactiveHandles = 339
    End Enum

#End Region

#Region " enum swUserPreferenceStringValue_e "
    ''' <summary>
    ''' This is the only preference enum here that starts at 1. A default-initialised variable holds
    ''' 0, which matches no member, so it must be set before use.
    ''' </summary>
    Public Enum swUserPreferenceStringValue_e
        ''' <summary>
        ''' Ids run from 1 to 62 with no gap and no reused value, so a loop from 1 to 62 visits
        ''' every member exactly once.
        ''' </summary>
        swFileLocationsDocuments = 1
        swFileLocationsPaletteFeatures = 2
        swFileLocationsPaletteParts = 3
        swFileLocationsPaletteFormTools = 4
        swFileLocationsBlocks = 5
        swFileLocationsDocumentTemplates = 6
        swFileLocationsSheetFormat = 7
        ''' <summary>
        ''' The default template ids are 8, 9 and 10 for part, assembly and drawing. That is the
        ''' same order as the document type constants 1, 2 and 3 at the end of this module, seven
        ''' higher.
        ''' </summary>
        swDefaultTemplatePart = 8
        swDefaultTemplateAssembly = 9
        swDefaultTemplateDrawing = 10
        swBackupDirectory = 11
        swFileLocationsBendTable = 12
        swMaterialPropertyCrosshatchPattern = 13
        swDrawingAreaHatchPattern = 14
        swDetailingNextDatumFeatureLabel = 15
        swFileSaveAsCoordinateSystem = 16
        swFileLocationsPaletteAssemblies = 17
        swCustomPropertyUsedAsComponentDescription = 18
        swFileLocationsLibraryFeatures = 19
        swFileLocationsMacroFeatures = 20
        swFileLocationsWebFolders = 21
        swFileLocationsBOMTemplates = 22
        swFileLocationsMacros = 23
        swFileLocationsJournalFile = 24
        swFileLocationsCustomPropertyFile = 25
        swFileLocationsHoleCalloutFormatFile = 26
        swFileLocationsDimensionFavorites = 27
        swFileLocationsMaterialDatabases = 28
        swFileLocationsWeldmentProfiles = 29
        swFileLocationsColorSwatches = 30
        swFileLocationsTextures = 31
        swFileLocationsWeldmentPropertyFile = 32
        swFileLocationsHoleTableTemplates = 33
        swFileLocationsWeldmentCutListTemplates = 34
        swFileLocationsRevisionTableTemplates = 35
        swDrawingCustomPropertyUsedAsRevision = 36
        swFileLocationsRouteComponentLibrary = 37
        swFileLocationsDesignLibrary = 38
        swFileLocationsLineStyleDefinitions = 39
        swFileLocationsDesignJournalTemplate = 40
        swFileLocationsRouteCableLibrary = 41
        swFileLocationsAppearances = 42
        swFileLocationsScenes = 43
        swFileLocationsLights = 44
        swFileLocationsBendNoteFormatFile = 45
        swSeparatorCharacterForDims = 46
        swFileLocationsRouteCoveringLibrary = 47
        swFileLocationsDesignCheckerFile = 48
        swReferenceTriadXLabel = 49
        swReferenceTriadYLabel = 50
        swReferenceTriadZLabel = 51
        swHoleWizardToolBoxFolder = 52
        swAutoSaveDirectory = 53
        swColorsBackgroundImageFile = 54
        swDetailingBOMUpperCustomProperty = 55
        swDetailingBOMLowerCustomProperty = 56
        swFileLocationsTxCalloutFormatFile = 57
        swFileLocations3DCCModelFolder = 58
        swFileLocationsHoleWizardFavoritesDB = 59
        swFileLocationsSearchPaths = 60
        swFileLocationsSheetMetalGaugeTable = 61
        ''' <summary>
        ''' FileLocationsSpellingFolders, 62, is the largest id, so 0 and anything above 62 name no
        ''' setting.
        ''' </summary>
        swFileLocationsSpellingFolders = 62
    End Enum

#End Region

#Region " enum swUserPreferenceToggle_e "
    ''' <summary>
    ''' These ids select on/off preferences. Zero is swUseFolderSearchRules, so an unset id variable
    ''' addresses that toggle.
    ''' </summary>
    Public Enum swUserPreferenceToggle_e
        ''' <summary>
        ''' As in the other preference enums, 0 is a real id, so no value of this type can stand for
        ''' no toggle chosen.
        ''' </summary>
        swUseFolderSearchRules = 0
        swDisplayArcCenterPoints = 1
        swDisplayEntityPoints = 2
        swIgnoreFeatureColors = 3
        swDisplayAxes = 4
        swDisplayPlanes = 5
        swDisplayOrigins = 6
        swDisplayTemporaryAxes = 7
        swDxfMapping = 8
        swSketchAutomaticRelations = 9
        swInputDimValOnCreate = 10
        swFullyConstrainedSketchMode = 11
        swXTAssemSaveFormat = 12
        swDisplayCoordSystems = 13
        swExtRefOpenReadOnly = 14
        swExtRefNoPromptOrSave = 15
        swExtRefMultipleContexts = 16
        swExtRefAutoGenNames = 17
        swExtRefUpdateCompNames = 18
        ''' <summary>
        ''' DisplayReferencePoints is 19. It shares that id with swDisplayRoutePoints further down,
        ''' and it is not swDisplayReferencePoints2, which is 219.
        ''' </summary>
        swDisplayReferencePoints = 19
        swUseShadedFaceHighlight = 20
        swDXFDontShowMap = 21
        swThumbnailGraphics = 22
        swUseAlphaTransparency = 23
        swDynamicDrawingViewActivation = 24
        swAutoLoadPartsLightweight = 25
        swIGESStandardSetting = 26
        swIGESNurbsSetting = 27
        swTiffPrintScaleToFit = 28
        swDisplayVirtualSharps = 29
        swUpdateMassPropsDuringSave = 30
        swDisplayAnnotations = 31
        swDisplayFeatureDimensions = 32
        swDisplayReferenceDimensions = 33
        swDisplayAnnotationsUseAssemblySettings = 34
        swDisplayNotes = 35
        swDisplayGeometricTolerances = 36
        swDisplaySurfaceFinishSymbols = 37
        swDisplayWeldSymbols = 38
        swDisplayDatums = 39
        swDisplayDatumTargets = 40
        swDisplayCosmeticThreads = 41
        swDetailingDisplayWithBrokenLeaders = 42
        swDetailingDualDimensions = 43
        swDetailingDisplayDatumsPer1982 = 44
        swDetailingDisplayAlternateSection = 45
        swDetailingCenterMarkShowLines = 46
        swDetailingFixedSizeWeldSymbol = 47
        swDetailingDimsShowParenthesisByDefault = 48
        swDetailingDimsSnapTextToGrid = 49
        swDetailingDimsCenterText = 50
        swDetailingRadialDimsDisplay2ndOutsideArrow = 51
        swDetailingRadialDimsArrowsFollowText = 52
        swDetailingDimLeaderOverrideStandard = 53
        swDetailingNotesDisplayWithBentLeader = 54
        swDisplayTextAtSameSizeAlways = 55
        swDisplayOnlyInViewOfCreation = 56
        swGridDisplay = 57
        swGridDisplayDashed = 58
        swGridAutomaticScaling = 59
        swSnapToPoints = 60
        swSnapToAngle = 61
        swUnitsLinearRoundToNearestFraction = 62
        swUnitsLinearFeetAndInchesFormat = 63
        swFeatureManagerEnsureVisible = 64
        swFeatureManagerNameFeatureWhenCreated = 65
        swFeatureManagerKeyboardNavigation = 66
        swFeatureManagerDynamicHighlight = 67
        swColorsGradientPartBackground = 68
        ''' <summary>
        ''' The STL toggles from 69 to 73 are contiguous, and swSTLPreview at 191 lies outside them.
        ''' </summary>
        swSTLBinaryFormat = 69
        swSTLShowInfoOnSave = 70
        swSTLDontTranslateToPositive = 71
        swSTLComponentsIntoOneFile = 72
        swSTLCheckForInterference = 73
        swOpenLastUsedDocumentAtStart = 74
        swSingleCommandPerPick = 75
        swShowDimensionNames = 76
        swShowErrorsEveryRebuild = 77
        swMaximizeDocumentOnOpen = 78
        ''' <summary>
        ''' Value 79 is skipped. From here on a member's value is no longer its position in the
        ''' list, so do not index by position.
        ''' </summary>
        swEditDesignTableInSeparateWindow = 80
        swEnablePropertyManager = 81
        swUseSystemSeparatorForDims = 82
        swUseEnglishLanguage = 83
        swDrawingAutomaticModelDimPlacement = 84
        swDrawingDisplayViewBorders = 85
        swAutomaticScaling3ViewDrawings = 86
        swDrawingAutomaticBomUpdate = 87
        swDrawingSelectHiddenEntities = 88
        swDrawingCreateDetailAsCircle = 89
        swAutomaticDrawingViewUpdate = 90
        swDrawingDetailInferCorner = 91
        swDrawingDetailInferCenter = 92
        swDrawingViewShowContentsWhileDragging = 93
        swSketchAlternateSplineCreation = 94
        swSketchInferFromModel = 95
        swSketchPromptToCloseSketch = 96
        swSketchCreateSketchOnNewPart = 97
        swSketchOverrideDimensionsOnDrag = 98
        swSketchDisplayPlaneWhenShaded = 99
        swSketchOverdefiningDimsPromptToSetState = 100
        swSketchOverdefiningDimsSetDrivenByDefault = 101
        swPerformanceVerifyOnRebuild = 102
        swPerformanceDynamicUpdateOnMove = 103
        swPerformanceAlwaysGenerateCurvature = 104
        swPerformanceWin95ZoomClipping = 105
        swIGESDuplicateEntities = 106
        swIGESHighTrimCurveAccuracy = 107
        swIGESExportSketchEntities = 108
        swIGESComponentsIntoOneFile = 109
        swIGESFlattenAssemHierarchy = 110
        swAlwaysUseDefaultTemplates = 111
        swUseSimpleOpenGL = 112
        swShowRefGeomName = 113
        swUseShadedPreview = 114
        swEdgesHiddenEdgeSelectionInWireframe = 115
        swEdgesHiddenEdgeSelectionInHLR = 116
        swEdgesRepaintAfterSelectionInHLR = 117
        swEdgesHighlightFeatureEdges = 118
        swEdgesDynamicHighlight = 119
        swEdgesHighQualityDisplay = 120
        swEdgesOpenEdgesDifferentColor = 121
        swEnableConfirmationCorner = 122
        swAutoShowPropertyManager = 123
        swIncontextFeatureHolderVisibility = 124
        swTransparencyHighQualityDynamic = 125
        swEdgesShadedEdgesDifferentColor = 126
        swEdgesAntiAlias = 127
        ''' <summary>
        ''' The page-setup toggles 128 to 130 sit among display toggles, and swPageSetupHighQuality
        ''' at 345 is the only other page-setup toggle.
        ''' </summary>
        swPageSetupPrinterUsePrinterMargin = 128
        swPageSetupPrinterDrawingScaleToFit = 129
        swPageSetupPrinterPartAsmPrintWindow = 130
        swDisplayShadowsInShadedMode = 131
        swDrawingViewSmoothDynamicMotion = 132
        swDrawingEliminateDuplicateDimsOnInsert = 133
        swRapidDraftPrintOutOfSynchWaterMark = 134
        swDrawingViewAutoHideComponents = 135
        swEdgesDisplayShadedPlanes = 136
        swPlaneDisplayShowEdges = 137
        swPlaneDisplayShowIntersections = 138
        swColorsUseSpecifiedEditColors = 139
        ''' <summary>
        ''' Value 140 is skipped between swColorsUseSpecifiedEditColors and
        ''' swEnablePerformanceEmail.
        ''' </summary>
        swEnablePerformanceEmail = 141
        swSnapOnlyIfGridDisplayed = 142
        swDetailingBalloonsDisplayWithBentLeader = 143
        ''' <summary>
        ''' The BOM toggles run from 144 to 151, with the configuration ones first and then the
        ''' contents and control ones.
        ''' </summary>
        swBOMConfigurationLocked = 144
        swBOMConfigurationUseDocumentFont = 145
        swBOMConfigurationUseSummaryInfo = 146
        swBOMConfigurationAlignBottom = 147
        swBOMContentsDisplayAtTop = 148
        swBOMControlIdFromAssembly = 149
        swBOMControlMissingRows = 150
        swBOMControlSplitTable = 151
        swAutomaticDrawingViewUpdateDefault = 152
        swAutomaticDrawingViewUpdateForceOff = 153
        swAnnotationDisplayHideDanglingDim = 154
        swDetailingDimBreakAroundArrow = 155
        swDetailingDimensionsToleranceUseParentheses = 156
        swDetailingDimensionsToleranceUseDimensionFont = 157
        swImageQualityApplyToAllReferencedPartDoc = 158
        swPrintBackground = 159
        swEDrawingsCompression = 160
        swImportSolidSurface = 161
        swImportFreeCurves = 162
        swImport2dCurvesAs2dSketch = 163
        ''' <summary>
        ''' Values 164 and 165 are skipped before the large-assembly toggles.
        ''' </summary>
        swLargeAsmModeAutoLoadLightweight = 166
        ''' <summary>
        ''' The large-assembly toggles run from 166 to 182 with no gap. swLargeAsmModeEnabled at 297
        ''' and its neighbours 298 and 299 are separate from them.
        ''' </summary>
        swLargeAsmModeUpdateMassPropsOnSave = 167
        swLargeAsmModeAutoRecover = 168
        swLargeAsmModeRemoveDetail = 169
        swLargeAsmModeHideAllItems = 170
        swLargeAsmModeDynHighlightFeatureMgr = 171
        swLargeAsmModeDynHighlightGraphicsView = 172
        swLargeAsmModeAntiAliasEdgesFastMode = 173
        swLargeAsmModeShadowsShadedMode = 174
        swLargeAsmModeTransparencyNormalViewMode = 175
        swLargeAsmModeTransparencyDynamicViewMode = 176
        swLargeAsmModeShowContentsDragDrawView = 177
        swLargeAsmModeSmoothDynamicMotionDrawView = 178
        swLargeAsmModeDrawingHLREdgesWhenShaded = 179
        swLargeAsmModeAutoHideCompsDrawViewCreation = 180
        swLargeAsmModeDrawingAutoLoadModels = 181
        swLargeAsmModeAlwaysGenerateCurvature = 182
        swImportStepConfigData = 183
        swIGESExportSolidAndSurface = 184
        swIGESExportFreeCurves = 185
        swIGESExportAsWireframe = 186
        swDetailingDimensionsAngularToleranceUseParentheses = 187
        swDetailingDimensionsToleranceFitTolUseDimensionFont = 188
        swDetailingAutoInsertCenterMarks = 189
        swDetailingAutoInsertCenterLines = 190
        swSTLPreview = 191
        swDetailingCenterMarkUseCenterLine = 192
        swMaterialPropertySolidFill = 193
        swSaveEModelData = 194
        swDisplayCurves = 195
        swDisplaySketches = 196
        swDisplayAllAnnotations = 197
        swViewDisplayHideAllTypes = 198
        ''' <summary>
        ''' This reuses 19, already swDisplayReferencePoints. Setting either name changes the same
        ''' toggle, and reading either returns the same state.
        ''' </summary>
        swDisplayRoutePoints = 19
        ''' <summary>
        ''' Ids resume at 199 after the reused 19. The duplicate adds no number, so 198 and 199 stay
        ''' adjacent.
        ''' </summary>
        swColorsUseShadedEdgeColor = 199
        swViewpointPreserveNormals = 200
        swSaveBackupFilesInSameLocationAsOriginal = 201
        swNotifySNLNotObtainedForEDrawingsSave = 202
        swPerformanceRemoveDetailDuringZoomPanRotate = 203
        swDisplayEnableSelectionThroughTransparency = 204
        swDisplayReferenceTriad = 205
        swDrawingsDefaultDisplayTypeFastHLRHLV = 206
        swDrawingsDefaultDisplayTypeHLREdgesWhenShaded = 207
        swPerformanceSave = 208
        swDetailingAutoUpdateBOM = 209
        swImageQualityUseHighQualityEdgeSize = 210
        swDrawingSaveShadedData = 211
        swEDrawingsOkayToMeasure = 212
        swBomTableKeepMissingItems = 213
        swBomTableStrikeThroughMissingItems = 214
        swRevisionTableUpdateAllLabels = 215
        swIGESImportShowLevel = 216
        swColorsMatchViewAndFeatureManagerBackground = 217
        swEDrawingsSaveShadedDataInDrawings = 218
        ''' <summary>
        ''' DisplayReferencePoints2 is id 219, distinct from swDisplayReferencePoints at 19, so the
        ''' two select different toggles despite the shared stem.
        ''' </summary>
        swDisplayReferencePoints2 = 219
        swImportMultBodyAsPartData = 220
        swEDrawingsExportSTLOkay = 221
        swDetailingDisplaySFSymbolsPer2002 = 222
        swDontCopyQTYColumnNameFromTemplate = 223
        swEDrawingsSaveAnimationOkay = 224
        swInsertViewForNewDrawing = 225
        swInsertComponentForNewAssembly = 226
        swCollabTopDocsNoPromptOrSave = 227
        swCollabEnableMultiUser = 228
        swViewSketchRelations = 229
        swDisplayShadedCosmeticThreads = 230
        swCollabAddShortcutMenuItems = 231
        swCollabCheckReadOnlyModifiedByOthers = 232
        swDisplayAllSplineHandles = 233
        swAssemblyAllowComponentMoveByDragging = 234
        swHoleTableCombineTags = 235
        swHoleTableCombineSameSize = 236
        swHoleTableHoleCentersVisible = 237
        swHoleTableAutomaticUpdate = 238
        swDetailingDimOffsetText = 239
        ''' <summary>
        ''' Label-style toggles come in pairs for each view type, PerStandard then Stacked: detail
        ''' 240 and 241, section 242 and 243, auxiliary 244 and 245. The AboveView toggles for the
        ''' same three types are 337 to 339.
        ''' </summary>
        swDetailingDetailViewLabels_PerStandard = 240
        swDetailingDetailViewLabels_Stacked = 241
        swDetailingSectionViewLabels_PerStandard = 242
        swDetailingSectionViewLabels_Stacked = 243
        swDetailingAuxViewLabels_PerStandard = 244
        swDetailingAuxViewLabels_Stacked = 245
        swExportVrmlAllComponentsInSingleFile = 246
        swDetailingAutoInsertBalloons = 247
        swDetailingAutoInsertDimsMarkedForDrawing = 248
        swSketchInference = 249
        swSketchNoSolveMove = 250
        swDetailingDimANSIBentLeader = 251
        swUnitsDualLinearRoundToNearestFraction = 252
        swUnitsDualLinearFeetAndInchesFormat = 253
        swOneConfigOnlyTopLevelBom = 254
        swImageQualitySaveTesselationWithPartDoc = 255
        swShowSheetMetalBendNotes = 256
        swDetailingCThreadDisplayHighQuality = 257
        swDetailingDimsPrefixInsideBasicTolBox = 258
        swDetailingDimsAutoJogOrdinates = 259
        swColorsWireframeHLRShadedSame = 260
        swEditMacroAfterRecord = 261
        swUseEnglishLanguageFeatureNames = 262
        swDrawingDisplayArcCenterPoints = 263
        swDrawingDisplayEntityPoints = 264
        swDrawingPrintBreaklinesInBrokenView = 265
        ''' <summary>
        ''' The sketch snap toggles run from 266 to 280. swSketchSnapToGridIfDisplayed at 279 sits
        ''' inside the run, although its name breaks the swSketchSnaps pattern.
        ''' </summary>
        swSketchSnapsPoints = 266
        swSketchSnapsCenterPoints = 267
        swSketchSnapsMidPoints = 268
        swSketchSnapsQuadrantPoints = 269
        swSketchSnapsIntersections = 270
        swSketchSnapsNearest = 271
        swSketchSnapsTangent = 272
        swSketchSnapsPerpendicular = 273
        swSketchSnapsParallel = 274
        swSketchSnapsHVLines = 275
        swSketchSnapsHVPoints = 276
        swSketchSnapsLength = 277
        swSketchSnapsGrid = 278
        swSketchSnapToGridIfDisplayed = 279
        swSketchSnapsAngle = 280
        swPerformanceSheetMetalIgnoreSelfIntersect = 281
        swExternalReferencesDisable = 282
        swFileExplorerShowMyDocuments = 283
        swFileExplorerShowMyComputer = 284
        swFileExplorerShowMyNetworkPlaces = 285
        swFileExplorerShowRecentDocuments = 286
        swFileExplorerShowHiddenReferencedDocuments = 287
        swFileExplorerShowSamples = 288
        swBomTableDontAddQTYNextToConfigName = 289
        swImportAutoRunImportDiagnosticsPersist = 290
        swImportAutoRunImportDiagnostics = 291
        ''' <summary>
        ''' The quick-tip toggles follow document type order: part 292, assembly 293, drawing 294.
        ''' </summary>
        swQuickTipsPart = 292
        swQuickTipsAssembly = 293
        swQuickTipsDrawing = 294
        swSketchLineLengthVirtualSharp3d = 295
        swSketchShowSplineControlPolygon = 296
        swLargeAsmModeEnabled = 297
        swLargeAsmModeSuspendAutoRebuild = 298
        swLargeAsmModeUseHLREdgesInShaded = 299
        swFourViewportProjectionType = 300
        swImportIDFAddDrilledHoles = 301
        swImportIDFReverseUndersideComponents = 302
        swImportStlVrmlTextureInformation = 303
        swImportUGToolBodies = 304
        swDxfUseSolidworksLayers = 305
        swDisplayRelationsShowPropertyManager = 306
        swReferenceTriadUseAlternateLabels = 307
        swDetailingAutoInsertCenterMarksForHoles = 308
        swDetailingAutoInsertCenterMarksForFillets = 309
        swDetailingScaleWithDimHeight = 310
        swDetailingScaleWithSectionTextHeight = 311
        swUserEnableAutoFix = 312
        swDisplayLights = 313
        swDisplayCameras = 314
        ''' <summary>
        ''' Value 315 is skipped before swDxfEndPointMerge.
        ''' </summary>
        swDxfEndPointMerge = 316
        swPerformancePreviewDuringOpen = 317
        swImportDxfDimsToPartSketch = 318
        swAutoSaveEnable = 319
        swBackupEnable = 320
        swBackupRemoveEnable = 321
        swSaveReminderEnable = 322
        ''' <summary>
        ''' The five PDF export toggles are the contiguous ids 323 to 327.
        ''' </summary>
        swPDFExportInColor = 323
        swPDFExportEmbedFonts = 324
        swPDFExportHighQuality = 325
        swPDFExportPrintHeaderFooter = 326
        swPDFExportUseCurrentPrintLineWeights = 327
        swSketchShadowDrag = 328
        swWarnSaveUpdateErrors = 329
        swEnablePerformanceFeedback = 330
        swShowDrawingViewPalette = 331
        swDisplayDimensionsFlatToScreen = 332
        swPerformanceAlwaysResolveSubassemblies = 333
        swWarnSavingReferencedDoc = 334
        swFeatureManagerTransparentFlyout = 335
        swDetailingDimsShowBroken = 336
        swDetailingDetailViewLabels_AboveView = 337
        swDetailingSectionViewLabels_AboveView = 338
        swDetailingAuxViewLabels_AboveView = 339
        swPreserveRedundantGeometry = 340
        swTranslateNameAttribFromKernelBody = 341
        ''' <summary>
        ''' Values 342 to 344 are skipped before swPageSetupHighQuality.
        ''' </summary>
        swPageSetupHighQuality = 345
        swSketchShowSplineOuterComb = 346
        swViewShowAnnotationLinkErrors = 347
        swViewShowAnnotationLinkVariables = 348
        swHideUnitsOfLengthValues = 349
        swShowNewsFeedsInTaskPane = 350
        swViewReverseWheelZoomDirection = 351
        swDrawingMarkAllDimensionsForDrawing = 352
        swDrawingShowSheetFormatDialog = 353
        swDrawingSheetBackgroundAsPicture = 354
        swDisplayNotesFlatToScreen = 355
        swDisplayMissingRefsWhenEditFeature = 356
        swSearchWhileTyping = 357
        swDxfExportSplinesAsSplines = 358
        swDetailingDimsFollowDimXpertLayout = 359
        swDisplayDimXpertDimensions = 360
        swDetailingShowHaloAroundAnnotation = 361
        swDetailingImportEntireAssemblyAnnotations = 362
        swSearchIncludeContentCentral = 363
        swUserEnablePlasticsMode = 364
        swDrawingDisableNoteDimensionInference = 365
        swEDrawingsSaveAnimationToAllConfigs = 366
        swEDrawingsSaveAnimationRecalculate = 367
        swPromptForAutoMateFlip = 368
        ''' <summary>
        ''' This is the highest id and jumps from 368 to 373. Values 369 to 372 have no name here.
        ''' </summary>
        swDisableWeldmentConfigStrings = 373
    End Enum

#End Region

#Region " enum swDocumentTypes_e "
    ''' <summary>
    ''' The document type that OpenDoc6 is asked to open, by file extension.
    ''' </summary>
    Public Const swDocPART As Integer = 1
    ''' <summary>
    ''' These are Integer constants, not an enum, so any Integer is accepted where they are used and
    ''' nothing at compile time limits a value to 1, 2 or 3. The value 0 matches none of them.
    ''' </summary>
    Public Const swDocASSEMBLY As Integer = 2
    ''' <summary>
    ''' DRAWING is 3, the highest of the three, so a range check from 1 to 3 covers exactly these
    ''' constants.
    ''' </summary>
    Public Const swDocDRAWING As Integer = 3

#End Region

#Region " enum swDocumentOrientation "
    ''' <summary>
    ''' The sheet orientation for printing, as printer codes: 1 portrait, 2 landscape.
    ''' </summary>
    Public Enum swDocumentOrientation
        ''' <summary>
        ''' Landscape is listed first but has the larger value. Enum.GetValues, and a For Each over
        ''' its result, return PORTRAIT (1) before LANDSCAPE (2), because the order follows value,
        ''' not declaration.
        ''' </summary>
        swDocLANDSCAPE = 2
        ''' <summary>
        ''' A variable of this type that was never set holds 0, which is neither orientation, so it
        ''' must be given a value before it is passed on.
        ''' </summary>
        swDocPORTRAIT = 1
    End Enum

#End Region

End Module
