' Describes a fill marker, one-time or persistent, with a pad side, pad character and final
' length, and renders it as compact marker text.
Option Compare Binary
Option Explicit On
Option Infer Off
Option Strict On
Public Class C_Marker_Filler
    Private meFillerType As M_Enums.FillerType = M_Enums.FillerType.Single
    Private mePadSide As M_Enums.FillerSide = M_Enums.FillerSide.Right
    ''' <summary>
    ''' Rendered as a zero-padded number of at least three digits. PadLeft never shortens, so 1000
    ''' prints as 1000.
    ''' </summary>
    Private miFinalLength As Integer = 1
    Private mtKey_Persistent As String = "FP/"
    Private mtKey_Single As String = "F/"
    Private mtPadCharacter As String = ""

    Public Property FinalLength() As Integer
        Get
            Return miFinalLength
        End Get
        Set(ByVal Value As Integer)
            miFinalLength = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns F/ for one-time fills, FP/ for persistent fills, and an empty string for any other
    ''' type value.
    ''' </summary>
    Public ReadOnly Property Key() As String
        Get
            Dim ltResult As String = ""
            Select Case meFillerType
                Case M_Enums.FillerType.Single
                    ltResult = mtKey_Single
                Case M_Enums.FillerType.Persistent
                    ltResult = mtKey_Persistent
            End Select
            Return ltResult
        End Get
    End Property

    ''' <summary>
    ''' The layout is ~@&gt; + key + side letter (L or R) + pad character + three-digit length +
    ''' &lt;@~. With the defaults this gives ~@&gt;F/R 001&lt;@~, because an empty pad character is
    ''' written as a space. A persistent left fill with * to length 12 gives ~@&gt;FP/L*012&lt;@~. A
    ''' pad string longer than one character is appended whole, which shifts the length digits.
    ''' </summary>
    Public ReadOnly Property Marker() As String
        Get
            Dim loStringBuilder As New tgs_stringbuilder.C_StringBuilder
            With loStringBuilder
                .AppendString("~@>")
                .AppendString(Me.Key)
                Select Case mePadSide
                    Case M_Enums.FillerSide.Left
                        .AppendString("L")
                    Case M_Enums.FillerSide.Right
                        .AppendString("R")
                End Select
                Select Case mtPadCharacter.Length
                    Case 0
                        .AppendString(" ")
                    Case Else
                        .AppendString(mtPadCharacter)
                End Select
                .AppendString(miFinalLength.ToString.PadLeft(3, "0"c))
                .AppendString("<@~")
                Return .FullText
            End With
        End Get
    End Property

    Public Property PadCharacter() As String
        Get
            Return mtPadCharacter
        End Get
        Set(ByVal Value As String)
            mtPadCharacter = Value
        End Set
    End Property

    Public Property PadSide() As M_Enums.FillerSide
        Get
            Return mePadSide
        End Get
        Set(ByVal Value As M_Enums.FillerSide)
            mePadSide = Value
        End Set
    End Property

    Public Property Type() As M_Enums.FillerType
        Get
            Return meFillerType
        End Get
        Set(ByVal Value As M_Enums.FillerType)
            meFillerType = Value
        End Set
    End Property

End Class
