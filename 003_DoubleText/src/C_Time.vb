Imports System.Text
Imports tgs_stringbuilder

''' <summary>
''' Stores the time as an HHMM integer, e.g. 1430 for 2:30 PM, plus a zero-padded four-character
''' copy such as "0930".
''' </summary>
Public Class C_Time
    '#############################################################################
    '## This class holds the time as a 12-hour NN:NN Qu or 24-hour NNNN string. #
    '## Note that the "minute" setter and the "Hour" setter retain the other     #
    '## attribute. All other setters change the currently-set time. Note: if    #
    '## an invalid time is entered in the constructor, then the time is set to  #
    '## the current time. If you set "Minute" or "Hour" to an invalid value,    #
    '## then the existing time is unchanged, but if you set the 24-hour or 12-  #
    '## hour value to something invalid, then the value is set to the current   #
    '## time.                                                                    #
    '#############################################################################

    Private _integerTime As Integer
    Private _integerHour As Integer
    Private _integerMinute As Integer
    Private _stringTime As String
    Private _validTime As Boolean

    Public Sub New()

        'Default to current time.
        Dim uTime As Date

        Dim wTime As String
        Dim AMPM As String
        Dim HourMin() As String
        Dim tHour As Integer
        Dim tMin As Integer
        Dim Temp() As String

        uTime = Now
        wTime = uTime.ToString("h:mm tt", System.Globalization.CultureInfo.InvariantCulture)
        Temp = wTime.Split(CChar(" "))
        HourMin = Temp(0).Split(CChar(":"))
        tHour = CInt(HourMin(0))
        tMin = CInt(HourMin(1))
        AMPM = CStr(Temp(1))

        'If am/pm is pm, then add 12 hours
        Select Case AMPM
            Case "AM"
                ' 12 AM is hour 0 and 1-11 PM become 13-23, so "12:05 AM" gives 5 and "3:07 PM"
                ' gives 1507.
                If tHour = 12 Then tHour = 0
            Case "PM"
                If tHour < 12 Then tHour += 12
        End Select

        ValidateTime((100 * tHour) + tMin)

    End Sub

    Public Sub New(ByVal Time24Hour As Integer)

        ValidateTime(Time24Hour)

    End Sub

    Public Sub New(ByVal TimeHour24 As Integer, ByVal TimeMinute As Integer)

        ValidateTime((TimeHour24 * 100) + TimeMinute)

    End Sub

    Public Sub New(ByVal TimeHour12 As Integer, ByVal TimeMinute As Integer, ByVal AMPM As String)

        Dim thour As Integer
        thour = TimeHour12

        ' Any designator starting with "P" or "p" means PM and anything else AM: (12, 15, "am")
        ' gives 15 and (12, 15, "pm") gives 1215.
        If AMPM.ToUpper.StartsWith("P") Then
            If thour < 12 Then thour += 12
        ElseIf thour = 12 Then
            thour = 0
        End If
        ValidateTime((100 * thour) + TimeMinute)

    End Sub

    Public ReadOnly Property InAM As Boolean
        Get

            ' Noon (1200) counts as PM.
            If _integerTime <= 1159 Then
                InAM = True
            Else
                InAM = False
            End If

        End Get
    End Property

    Public Property Minute As Integer
        Get
            Minute = _integerMinute

        End Get

        Set(ByVal Value As Integer)
            ' Keeps the current hour, so at 1430 setting Minute = 5 gives 1405. A minute above 59
            ' or a combined value above 2359 resets to the current time.
            ValidateTime((_integerHour * 100) + Value)

        End Set
    End Property

    Public ReadOnly Property Hour12Hour As Integer
        Get
            Dim tTime As Integer
            tTime = _integerTime \ 100
            ' 0 and 12 both show as 12; 13 shows as 1.
            If tTime >= 12 Then tTime -= 12
            If tTime = 0 Then tTime = 12
            Hour12Hour = tTime

        End Get
    End Property

    Public Property Hour24Hour As Integer
        Get
            Hour24Hour = _integerHour

        End Get

        Set(ByVal Value As Integer)
            ' An hour of 24 or more gives a value above 2359, which resets to the current time
            ' rather than keeping the old one.
            ValidateTime((Value * 100) + _integerMinute)

        End Set
    End Property

    Public ReadOnly Property Time12Hour As String
        Get
            '//Returns time as a 12-hour format, e.g. "11:45 PM"
            Dim SB As New StringBuilder
            With SB
                .Length = 0
                .Append(Hour12Hour.ToString)
                .Append(":")
                .Append(Minute.ToString.PadLeft(2, "0"))
                .Append(" ")
                Select Case InAM
                    Case True
                        .Append("AM")
                    Case False
                        .Append("PM")
                End Select

                Time12Hour = .ToString
            End With

        End Get
    End Property

    Public Property Time24Hour() As Integer
        Get
            '//Returns Time as an integer in 24-hour format: arithmetic and comparison allowed
            Time24Hour = _integerTime

        End Get
        Set(ByVal value As Integer)
            ValidateTime(value)

        End Set
    End Property

    Public ReadOnly Property Time24HourColon As String
        Get
            '//Returns the Time as an NN:NN string
            Dim SB As New tgs_stringbuilder.C_StringBuilder
            With SB
                ' _stringTime is always four digits, so "0930" becomes "09:30".
                .AppendString(_stringTime.Substring(0, 2))
                .AppendString(":")
                .AppendString(_stringTime.Substring(2, 2))
                Return .FullText
            End With

        End Get
    End Property

    ''' <summary>
    ''' Zero-padded so that string order matches time order.
    ''' </summary>
    Public ReadOnly Property Time24SortString As String
        Get
            '//Returns the time as an "NNNN" 24-hour string
            Time24SortString = _stringTime

        End Get
    End Property

    Private Sub ValidateTime(ByVal TestTime As Integer)
        '########################################################################
        '# This subroutine checks the value of the 24-hour time and sets it if  #
        '# it is valid. If not, then the time is set to the current time.       #
        '########################################################################
        Select Case True
            ' The range and the minutes (00 to 59) are checked. Hour and minute are read back from
            ' the padded string, so 930 gives hour 9 and minute 30.
            Case TestTime >= 0 AndAlso TestTime <= 2359 AndAlso TestTime Mod 100 <= 59
                'Valid time
                _integerTime = TestTime
                _stringTime = TestTime.ToString.PadLeft(4, CChar("0"))
                _integerHour = CInt(_stringTime.Substring(0, 2))
                _integerMinute = CInt(_stringTime.Substring(2, 2))

            Case Else
                'Invalid time, so set it as the current time.
                Dim wTime As String
                Dim AMPM As String
                Dim HM() As String
                Dim UmTime() As String

                ' The 12-hour time string is split as hour:minute plus AM/PM and converted the same
                ' way as in the default constructor.
                wTime = Now.ToString("h:mm tt", System.Globalization.CultureInfo.InvariantCulture)

                UmTime = wTime.Split(CChar(" "))
                HM = UmTime(0).Split(CChar(":"))
                _integerHour = CInt(HM(0))
                _integerMinute = CInt(HM(1))
                AMPM = UmTime(1).ToUpper()

                Select Case AMPM
                    Case "AM"
                        If _integerHour = 12 Then _integerHour = 0

                    Case "PM"
                        If _integerHour < 12 Then _integerHour += 12
                End Select

                _integerTime = (_integerHour * 100) + _integerMinute
                _stringTime = _integerTime.ToString.PadLeft(4, CChar("0"))

        End Select

        _validTime = True

    End Sub


End Class
