' Stand-in for the PriorityOneSolutionsCustomControls library, which no registry serves: the
' server list, a server connection kept as a tag table in memory, and plain controls with just
' the properties that the designer files set. See shared/STANDINS.md.
Imports PriorityOneSolutionsCommon

Namespace PriorityOneSolutionsCustomControls

    Public Module CustomControlsModule
        Public m_oServers As New Dictionary(Of String, UHMIClientWrapper)(StringComparer.OrdinalIgnoreCase)
        Public DefaultServer As String = ""
    End Module

    Public Class UHMIClientWrapper
        Public sName As String
        Public Enabled As Boolean
        Public RegistryServerType As CommonGlobal.RegistryServerType
        Public oUHMIClient As UHMIClient
    End Class

    ''' <summary>
    ''' A server connection stand-in: a table of tag values in memory, case-insensitive by name.
    ''' </summary>
    Public Class UHMIClient
        Private ReadOnly oTags As New Dictionary(Of String, Single)(StringComparer.OrdinalIgnoreCase)

        Public Function GetScaledTagValue(ByVal sTag As String) As Single
            SyncLock oTags
                Dim fValue As Single = 0
                oTags.TryGetValue(sTag, fValue)
                Return fValue
            End SyncLock
        End Function

        Public Sub SetScaledTagValue(ByVal sTag As String, ByVal fValue As Single)
            SyncLock oTags
                oTags(sTag) = fValue
            End SyncLock
        End Sub

        ''' <summary>
        ''' Sets iValue now and iResetValue after iPulseMS milliseconds.
        ''' </summary>
        Public Sub ResetRawTagValue(ByVal sTag As String, ByVal iValue As Integer, ByVal iPulseMS As Integer, ByVal iResetValue As Integer)
            SetScaledTagValue(sTag, iValue)
            Threading.Tasks.Task.Delay(iPulseMS).ContinueWith(Sub(t) SetScaledTagValue(sTag, iResetValue))
        End Sub
    End Class

    Public Enum CustomControlCommValues
        ccCommEnabled
    End Enum

    Public Class PBPlain
        Inherits Button
        Public Property CommEnabled As CustomControlCommValues
        Public Property Demo As Boolean
        Public Property Hidden As Boolean
        Public Property Maintained As Boolean
        Public Property PulseWidth As Integer
        Public Property SecurityEnabled As Boolean
        Public Property SecurityMask As String
        Public Property SecurityServer As String
        Public Property TagToSet As String
        Public Property TagToSetEnabled As Boolean
        Public Property UserValue As Object
    End Class

    Public Class PBValue
        Inherits PBPlain
        Public Property Expression As String
        Public Property FormatString As String
        Public Property OldStyleClickEvent As Boolean
        Public Property Value As String
    End Class

    Public Class PBCaption
        Inherits PBPlain
        Public ReadOnly Property CaptionFeedbackStates As New List(Of CaptionFeedbackStateItem)
        Public Property MultipleStatesAreAnError As Boolean
        Public Property State As Integer
    End Class

    Public Class PBPicture
        Inherits PBPlain
        Public ReadOnly Property PictureFeedbackStates As New List(Of PictureFeedbackStateItem)
        Public Property MultipleStatesAreAnError As Boolean
        Public Property State As Integer
    End Class

    Public Class CaptionFeedback
        Inherits TextBox
        Public ReadOnly Property CaptionFeedbackStates As New List(Of CaptionFeedbackStateItem)
        Public Property CommEnabled As CustomControlCommValues
        Public Property Demo As Boolean
        Public Property Hidden As Boolean
        Public Property MultipleStatesAreAnError As Boolean
        Public Property State As Integer
        Public Property UserValue As Object
    End Class

    Public Class ValueFeedback
        Inherits TextBox
        Public Event ValueChanged(ByVal OldValue As String, ByVal NewValue As String)
        Private sValue As String
        Public Property CommEnabled As CustomControlCommValues
        Public Property Demo As Boolean
        Public Property DisplayHex As Boolean
        Public Property Expression As String
        Public Property FormatString As String
        Public Property Hidden As Boolean
        Public Property UserValue As Object

        Public Property Value As String
            Get
                Return sValue
            End Get
            Set(ByVal value As String)
                Dim sOld As String = sValue
                sValue = value
                RaiseEvent ValueChanged(sOld, value)
            End Set
        End Property
    End Class

    Public Class PictureFeedback
        Inherits PictureBox
        Public ReadOnly Property PictureFeedbackStates As New List(Of PictureFeedbackStateItem)
        Public Property CommEnabled As CustomControlCommValues
        Public Property Demo As Boolean
        Public Property Hidden As Boolean
        Public Property MultipleStatesAreAnError As Boolean
        Public Property State As Integer
        Public Property UserValue As Object
    End Class

    Public Class BarGraph
        Inherits UserControl
        Public Property CommEnabled As CustomControlCommValues
        Public Property Demo As Boolean
        Public Property FillColor As Color
        Public Property FormatString As String
        Public Property Hidden As Boolean
        Public Property Invalid As Boolean
        Public Property Inverted As Boolean
        Public Property LargeThresholdColor As Color
        Public Property LeftTop As Boolean
        Public Property MajorTickInterval As Single
        Public Property Max As Single
        Public Property Min As Single
        Public Property MinorTickInterval As Single
        Public Property NegativeLargeThreshhold As Single
        Public Property NegativeSmallThreshhold As Single
        Public Property NonFillColor As Color
        Public Property PositiveLargeThreshhold As Single
        Public Property PositiveSmallThreshhold As Single
        Public Property SetpointColor As Color
        Public Property SetpointExpression As String
        Public Property SetpointValue As Single
        Public Property ShowGraduations As Boolean
        Public Property ShowThresholdWidgets As Boolean
        Public Property SmallThresholdColor As Color
        Public Property UserValue As Object
        Public Property Value As Single
        Public Property ValueExpression As String
    End Class

    Public Class HorizontalBarGraph
        Inherits BarGraph
        Public Property MarkerHeight As Integer
        Public Property ShowONLYGraduations As Boolean
    End Class

    Public Class Line
        Inherits UserControl
        Public Enum ArrowType
            None
        End Enum
        Public Property Arrows As ArrowType
        Public Property ArrowWeight As Integer
        Public Property LineWidth As Integer
    End Class

End Namespace
