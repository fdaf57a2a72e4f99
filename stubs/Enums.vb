' Stand-in for the host program's interop enumerations (Mindjet.MindManager.Interop): only the
' members the add-in names.
Namespace Mindjet.MindManager.Interop

    Public Enum MmRange
        mmRangeAllTopics = 0
    End Enum

    Public Enum MmZoomOption
        mmZoomOptionFitToMap = 0
    End Enum

    Public Enum MmTaskPriority
        mmTaskPriorityNone = 0
        mmTaskPriority1 = 1
        mmTaskPriority2 = 2
        mmTaskPriority3 = 3
        mmTaskPriority4 = 4
        mmTaskPriority5 = 5
        mmTaskPriority6 = 6
        mmTaskPriority7 = 7
        mmTaskPriority8 = 8
        mmTaskPriority9 = 9
    End Enum

    Public Enum MmDurationUnit
        mmDurationUnitHour = 0
        mmDurationUnitDay = 1
        mmDurationUnitWeek = 2
        mmDurationUnitMonth = 3
    End Enum

    Public Enum MmStockIcon
        mmStockIconCalendar
        mmStockIconClock
        mmStockIconFlagGreen
        mmStockIconFlagOrange
        mmStockIconFlagRed
        mmStockIconNote
        mmStockIconScales
    End Enum

    Public Enum MmStandardTopicShape
        mmStandardTopicShapeNone
        mmStandardTopicShapeRoundedRectangle
    End Enum

    Public Enum MmFloatingTopicShape
        mmFloatingTopicShapeNone
    End Enum

    Public Enum MmCalloutTopicShape
        mmCalloutTopicShapeNone
    End Enum

    Public Enum MmSubTopicsConnectionStyle
        mmSubTopicsConnectionStyleStraight
        mmSubTopicsConnectionStyleRoundedElbow
    End Enum

    Public Enum MmTopicGrowthDirection
        mmTopicGrowthDirectionMap
        mmTopicGrowthDirectionTree
    End Enum

    Public Enum MmBoundaryShape
        mmBoundaryShapeCurvedRectangle
    End Enum

    Public Enum MmLineDashStyle
        mmLineDashStyleSolid
    End Enum

End Namespace
