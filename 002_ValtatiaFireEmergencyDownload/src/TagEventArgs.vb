''' <summary>
''' Carries a Tag and two flags, fixed at construction, to the reader's tag events.
''' </summary>
Public Class TagEventArgs
    Inherits EventArgs

#Region " Member Variables "

    ''' <summary>
    ''' Nothing when BestTagUpdated fires on an empty tag list.
    ''' </summary>
    Private m_tTag As Tag
    ''' <summary>
    ''' True when RSSI is at or above the reader's Threshold, e.g. -60 against the default -60.
    ''' </summary>
    Private m_blnAboveThreshold As Boolean
    ''' <summary>
    ''' Only TagUpdated can set this, when a known tag reappears on another antenna.
    ''' </summary>
    Private m_blnDifferentAntenna As Boolean

#End Region

#Region " Class Properties "

    Public ReadOnly Property Tag() As Tag
        Get
            Return m_tTag
        End Get
    End Property

    Public ReadOnly Property AboveThreshold() As Boolean
        Get
            Return m_blnAboveThreshold
        End Get
    End Property

    Public ReadOnly Property DifferentAntenna() As Boolean
        Get
            Return m_blnDifferentAntenna
        End Get
    End Property

#End Region

#Region " Constructors "

    ' Internal constructor for initializing a new event args object
    Friend Sub New(ByVal tTag As Tag, ByVal blnAboveThreshold As Boolean, Optional ByVal blnDifferentAntenna As Boolean = False)
        m_tTag = tTag
        m_blnAboveThreshold = blnAboveThreshold
        m_blnDifferentAntenna = blnDifferentAntenna
    End Sub

#End Region

End Class
