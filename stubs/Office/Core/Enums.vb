' Stand-in for the Office core library (Microsoft.Office.Core, office.dll): the enums the add-in names,
' with the real numeric values (only the members the code uses).
Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoCTrue = 1
    End Enum

    Public Enum MsoControlType
        msoControlButton = 1
    End Enum

    Public Enum MsoCommandBarType
        msoBarTypeNormal = 0
    End Enum

    Public Enum MsoButtonStyle
        msoButtonCaption = 2
    End Enum

    Public Enum MsoFileDialogType
        msoFileDialogFilePicker = 3
    End Enum

    Public Enum MsoDocProperties
        msoPropertyTypeString = 4
    End Enum

    Public Enum MsoCTPDockPosition
        msoCTPDockPositionTop = 1
        msoCTPDockPositionRight = 2
        msoCTPDockPositionBottom = 3
    End Enum

    Public Enum MsoShapeType
        msoAutoShape = 1
        msoChart = 3
        msoComment = 4
        msoFormControl = 8
        msoLinkedPicture = 11
        msoOLEControlObject = 12
        msoPicture = 13
        msoTextBox = 17
        msoInk = 22
    End Enum

    Public Enum MsoAutoShapeType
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
    End Enum

    Public Enum MsoFillType
        msoFillPicture = 6
    End Enum

    Public Enum MsoTextOrientation
        msoTextOrientationHorizontal = 1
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
