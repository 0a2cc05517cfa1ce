' Stand-in for the Office core library (Microsoft.Office.Core, office.dll): the enums the add-in names,
' with the real numeric values (only the members the code uses).
Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoCTrue = 1
        msoTriStateMixed = -2
        msoTriStateToggle = -3
    End Enum

    Public Enum MsoControlType
        msoControlButton = 1
        msoControlEdit = 2
        msoControlDropdown = 3
        msoControlComboBox = 4
        msoControlPopup = 10
    End Enum

    Public Enum MsoCommandBarType
        msoBarTypeNormal = 0
        msoBarTypeMenuBar = 1
        msoBarTypePopup = 2
    End Enum

    Public Enum MsoButtonStyle
        msoButtonAutomatic = 0
        msoButtonIcon = 1
        msoButtonCaption = 2
        msoButtonIconAndCaption = 3
    End Enum

    Public Enum MsoFileDialogType
        msoFileDialogOpen = 1
        msoFileDialogSaveAs = 2
        msoFileDialogFilePicker = 3
        msoFileDialogFolderPicker = 4
    End Enum

    Public Enum MsoDocProperties
        msoPropertyTypeNumber = 1
        msoPropertyTypeBoolean = 2
        msoPropertyTypeDate = 3
        msoPropertyTypeString = 4
        msoPropertyTypeFloat = 5
    End Enum

    Public Enum MsoCTPDockPosition
        msoCTPDockPositionLeft = 0
        msoCTPDockPositionTop = 1
        msoCTPDockPositionRight = 2
        msoCTPDockPositionBottom = 3
        msoCTPDockPositionFloating = 4
    End Enum

    Public Enum MsoCTPDockPositionRestrict
        msoCTPDockPositionRestrictNone = 0
        msoCTPDockPositionRestrictNoChange = 1
        msoCTPDockPositionRestrictNoHorizontal = 2
        msoCTPDockPositionRestrictNoVertical = 3
    End Enum

    Public Enum MsoShapeType
        msoShapeTypeMixed = -2
        msoAutoShape = 1
        msoCallout = 2
        msoChart = 3
        msoComment = 4
        msoFreeform = 5
        msoGroup = 6
        msoEmbeddedOLEObject = 7
        msoFormControl = 8
        msoLine = 9
        msoLinkedOLEObject = 10
        msoLinkedPicture = 11
        msoOLEControlObject = 12
        msoPicture = 13
        msoPlaceholder = 14
        msoTextEffect = 15
        msoMedia = 16
        msoTextBox = 17
        msoTable = 19
        msoInk = 22
    End Enum

    Public Enum MsoAutoShapeType
        msoShapeMixed = -2
        msoShapeRectangle = 1
        msoShapeDiamond = 4
        msoShapeOctagon = 6
        msoShapeOval = 9
        msoShapeHexagon = 10
        msoShapeCan = 13
        msoShapeFoldedCorner = 16
        msoShapeSmileyFace = 17
        msoShapeHeart = 21
        msoShapePlaque = 28
        msoShapeRightArrow = 33
        msoShapeFlowchartDocument = 67
        msoShapeFlowchartSequentialAccessStorage = 85
        msoShape5pointStar = 92
        msoShape8pointStar = 93
        msoShape16pointStar = 94
        msoShape24pointStar = 95
        msoShapeVerticalScroll = 101
        msoShapeHorizontalScroll = 102
        msoShapeWave = 103
        msoShapeDoubleWave = 104
        msoShapeRoundedRectangularCallout = 106
        msoShapeCloudCallout = 108
    End Enum

    Public Enum MsoScaleFrom
        msoScaleFromTopLeft = 0
        msoScaleFromMiddle = 1
        msoScaleFromBottomRight = 2
    End Enum

    Public Enum MsoFillType
        msoFillMixed = -2
        msoFillSolid = 1
        msoFillPatterned = 2
        msoFillGradient = 3
        msoFillTextured = 4
        msoFillBackground = 5
        msoFillPicture = 6
    End Enum

    Public Enum MsoTextOrientation
        msoTextOrientationMixed = -2
        msoTextOrientationHorizontal = 1
        msoTextOrientationUpward = 2
        msoTextOrientationDownward = 3
        msoTextOrientationVerticalFarEast = 4
        msoTextOrientationVertical = 5
    End Enum

    Public Enum RibbonControlSize
        RibbonControlSizeRegular = 0
        RibbonControlSizeLarge = 1
    End Enum

    ' The code names XlConstants under this namespace too; kept in a module so that files importing
    ' both this namespace and Excel's still find Excel's XlConstants first.
    Public Module CoreConstants
        Public Enum XlConstants
            xlCenter = -4108
            xlLeft = -4131
            xlRight = -4152
        End Enum
    End Module
End Namespace
