Imports System
Public Class cBaseTimer
    Implements IDisposable  'This class cleans up after itself!
#Region "Module Variables"
    Private m_TotalSeconds As Long      'This is what lets us break the two-billion-loop limit
    Private m_Hours As Integer          'Hours elapsed
    Private m_Minutes As Integer        'Minutes elapsed
    Private m_Seconds As Integer        'Seconds elapsed
    Private m_t1 As String              'used to format string for total seconds
    Private m_t2 As String              'used to format string for total minutes
    Private m_t3 As String              'used to format string for total hours
    Protected _MainFrm As frmMain
#End Region
#Region "Constructors"
    ''' <summary>
    ''' Starts at zero with both start buttons disabled; InitControls(True) enables them.
    ''' </summary>
    Public Sub New(ByVal frm As frmMain)
        Reset()
        _MainFrm = frm
        InitControls(False)
    End Sub
    ''' <summary>
    ''' state applies to both start buttons together.
    ''' </summary>
    Public Sub InitControls(ByVal state As Boolean)
        _MainFrm.cmdbannerStartTimer.Enabled = state
        _MainFrm.cmdTourneyStart.Enabled = state
    End Sub

#End Region
#Region "Public Properties"
    Protected Property TotalSeconds() As Integer
        'Total seconds elapsed since the game started
        Get
            TotalSeconds = m_TotalSeconds
        End Get
        Set(ByVal Value As Integer)
            m_TotalSeconds = Value
        End Set
    End Property
    Protected Property Seconds() As Integer
        Get
            Seconds = m_Seconds
        End Get
        Set(ByVal Value As Integer)
            m_Seconds = Value
        End Set
    End Property
    Protected Property Minutes() As Integer
        Get
            Minutes = m_Minutes
        End Get
        Set(ByVal Value As Integer)
            m_Minutes = Value
        End Set
    End Property
    Protected Property Hours() As Integer
        Get
            Hours = m_Hours
        End Get
        Set(ByVal Value As Integer)
            m_Hours = Value
        End Set
    End Property
#End Region
#Region "Public Properties Without Setters"
    Public ReadOnly Property ElapsedSeconds() As Integer
        'Total seconds elapsed since the game started. This cannot be set globally, it can only be reset.
        Get
            ElapsedSeconds = m_TotalSeconds
        End Get
    End Property
#End Region
#Region "Public Methods"
    Public Sub Reset()
        'Resets all time vars
        Hours = 0
        Minutes = 0
        Seconds = 0
        TotalSeconds = 0
        m_t1 = "0"
        m_t2 = "0"
        m_t3 = "0"
    End Sub
    Public Sub Tick()
        'Called once a second to increment the timer
        Seconds += 1
        TotalSeconds += 1
    End Sub
    ''' <summary>
    ''' Adds to the total and splits the new total into hours, minutes and seconds again.
    ''' </summary>
    Public Sub Add(ByVal value As Long)
        TotalSeconds += value
        Hours = TotalSeconds \ 3600
        Minutes = (TotalSeconds Mod 3600) \ 60
        Seconds = TotalSeconds Mod 60
        m_t1 = "0"
        m_t2 = "0"
        m_t3 = "0"
    End Sub
    ''' <summary>
    ''' This is the only place seconds carry into minutes and minutes into hours, and only at
    ''' exactly 60. It must run after each Tick for the fields to stay in range.
    ''' </summary>
    Public Function GetElapsed() As String
        'Turns total seconds elapsed into hh:mm:ss format
        If Seconds = 60 Then
            m_t1 = "0"
            Seconds = 0
            Minutes += 1
        End If
        If Minutes = 60 Then
            m_t2 = "0"
            Minutes = 0
            Hours += 1
        End If
        ' Each field keeps a "0" prefix until it reaches 10. For example, 1 h 5 m 7 s gives
        ' "01:05:07".
        If Seconds >= 10 Then m_t1 = ""
        If Minutes >= 10 Then m_t2 = ""
        If Hours >= 10 Then m_t3 = ""
        Return m_t3 + CStr(Hours) + ":" + m_t2 + CStr(Minutes) + ":" + m_t1 + CStr(Seconds)
    End Function
    ''' <summary>
    ''' Rebuilds seconds from the split fields. For example, 1 h 2 m 3 s gives 3600 + 120 + 3 =
    ''' 3723.
    ''' </summary>
    Public Function GetElapsedTimeLong() As Long
        Return (Hours * 3600) + (Minutes * 60) + Seconds
    End Function
#End Region
#Region "IDisposable Support"
    Private disposedValue As Boolean

    ''' <summary>
    ''' No resources are held, so this only records that Dispose ran.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
