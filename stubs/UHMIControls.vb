' Stand-in for the UHMIControls library, which no registry serves: the two controls that the
' designer files place, with just the properties that they set. See shared/STANDINS.md.
Namespace UHMIControls

    Public Class MultiRateChart_V3
        Inherits UserControl
        Public Property ChannelList As Object
        Public Property ChartBackColor As Color
        Public Property ChartGridColor As Color
        Public Property DontInvalidate As Boolean
        Public Property FillColor As Color
        Public Property IntervalMS As Double
        Public Property InvertXAxis As Boolean
        Public Property MarkerColor As Color
        Public Property MenuVisible As Boolean
        Public Property ShowYLabels As Boolean
        Public Property Statistics As Object
        Public Property T1T2 As Object
        Public Property TagList As Object
        Public Property XUnits As Object
    End Class

    Public Class TagList
        Inherits UserControl
        Public Property ExceptionsContainer As Boolean
        Public Property ForceMoveAllVisible As Boolean
        Public Property PartOfTrendScreen As Boolean
    End Class

End Namespace
