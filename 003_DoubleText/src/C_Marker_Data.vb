' Defines small marker classes. Each one holds a few values and builds a Marker string made of
' "~@>", a key, its fields, and "<@~". Most markers join two text fields with "^^". The section
' marker instead uses fixed-width zero-padded numbers followed by the name. The key is a fixed
' string, except in the prompt and section classes, where it is chosen from an enum property.
' Field text goes into the marker unchanged, with no escaping, so text that itself contains "^^"
' or "<@~" appears inside the marker as is.
Imports tgs_stringbuilder
Imports tgs_strings

''' <summary>
''' Its key is fixed at "I/", and DisplayedName comes before DefaultValue.
''' </summary>
Public Class C_Marker_Insert
    Private mtKey As String = "I/"
    Private mtDefaultValue As String = ""
    Private mtDisplayedName As String = ""
    Public Property DefaultValue() As String
        Get
            Return mtDefaultValue
        End Get
        Set(ByVal value As String)
            mtDefaultValue = value
        End Set
    End Property
    Public Property DisplayedName() As String
        Get
            Return mtDisplayedName
        End Get
        Set(ByVal value As String)
            mtDisplayedName = value
        End Set
    End Property
    ReadOnly Property Key() As String
        Get
            Return mtKey
        End Get
    End Property
    ''' <summary>
    ''' For example, DisplayedName "Room" with DefaultValue "101" gives "~@&gt;I/Room^^101&lt;@~".
    ''' </summary>
    ReadOnly Property Marker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                .AppendString(Me.Key)
                .AppendString(mtDisplayedName)
                .AppendString("^^")
                .AppendString(mtDefaultValue)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property
End Class
''' <summary>
''' Its key is fixed at "LL/". Unlike the insert and prompt markers, the list name comes first and
''' DisplayedName comes second.
''' </summary>
Public Class C_Marker_List_Local
    Private mtKey As String = "LL/"
    Private mtDisplayedName As String = ""
    Private mtLocalListName As String = ""
    Public Property DisplayedName() As String
        Get
            Return mtDisplayedName
        End Get
        Set(ByVal value As String)
            mtDisplayedName = value
        End Set
    End Property
    Public Property LocalListName() As String
        Get
            Return mtLocalListName
        End Get
        Set(ByVal value As String)
            mtLocalListName = value
        End Set
    End Property
    ReadOnly Property Key() As String
        Get
            Return mtKey
        End Get
    End Property
    ''' <summary>
    ''' For example, LocalListName "Colors" with DisplayedName "Pick" gives
    ''' "~@&gt;LL/Colors^^Pick&lt;@~".
    ''' </summary>
    ReadOnly Property Marker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                .AppendString(Me.Key)
                .AppendString(mtLocalListName)
                .AppendString("^^")
                .AppendString(mtDisplayedName)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property
End Class
''' <summary>
''' Its key is fixed at "LP/". FilePath comes first and DisplayedName follows after "^^".
''' </summary>
Public Class C_Marker_List_Public
    Private mtKey As String = "LP/"
    Private mtDisplayedName As String = ""
    Private mtFilePath As String = ""
    Public Property DisplayedName() As String
        Get
            Return mtDisplayedName
        End Get
        Set(ByVal value As String)
            mtDisplayedName = value
        End Set
    End Property
    Public Property FilePath() As String
        Get
            Return mtFilePath
        End Get
        Set(ByVal value As String)
            mtFilePath = value
        End Set
    End Property
    ReadOnly Property Key() As String
        Get
            Return mtKey
        End Get
    End Property
    ReadOnly Property Marker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                ' Reading mtKey directly gives the same text as the Key property, because the
                ' field is never changed.
                .AppendString(mtKey)
                .AppendString(mtFilePath)
                .AppendString("^^")
                .AppendString(mtDisplayedName)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property
End Class
''' <summary>
''' Its key is fixed at "LT/", and it uses the same layout as the LP/ marker: file path, "^^", then
''' displayed name.
''' </summary>
Public Class C_Marker_List_Tree
    Private mtKey As String = "LT/"
    Private mtDisplayedName As String = ""
    Private mtFilePath As String = ""
    Public Property DisplayedName() As String
        Get
            Return mtDisplayedName
        End Get
        Set(ByVal value As String)
            mtDisplayedName = value
        End Set
    End Property
    Public Property FilePath() As String
        Get
            Return mtFilePath
        End Get
        Set(ByVal value As String)
            mtFilePath = value
        End Set
    End Property
    ReadOnly Property Key() As String
        Get
            Return mtKey
        End Get
    End Property
    ReadOnly Property Marker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                .AppendString(mtKey)
                .AppendString(mtFilePath)
                .AppendString("^^")
                .AppendString(mtDisplayedName)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property
End Class
Public Class C_Marker_PPCL_Section
    Private mtKey As String = ""
    Private mtSectionName As String = ""
    ''' <summary>
    ''' SectionType starts as Begin, so a new instance reports the "CB/" key until the type is
    ''' changed.
    ''' </summary>
    Private mePPCLSectionType As M_Enums.PPCLSectionType = M_Enums.PPCLSectionType.Begin
    Private miNextValue As Int32 = 0
    Private miIncrement As Int32 = 0
    Public Property SectionName() As String
        Get
            Return mtSectionName
        End Get
        Set(ByVal value As String)
            mtSectionName = value
        End Set
    End Property
    Public Property Increment() As Int32
        Get
            Return miIncrement
        End Get
        Set(ByVal value As Int32)
            miIncrement = value
        End Set
    End Property
    ReadOnly Property Key() As String
        Get
            ' Only Begin gives "CB/". Every other enum value gives "CI/".
            Select Case Me.mePPCLSectionType
                Case M_Enums.PPCLSectionType.Begin
                    Return "CB/"
                Case Else
                    Return "CI/"
            End Select
        End Get
    End Property
    ReadOnly Property Marker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                .AppendString(Key)
                ' The numbers are zero-padded to fixed widths and written with no separator. For
                ' example, Begin, NextValue 100, Increment 10 and SectionName "Main" give
                ' "~@>CB/001000010Main<@~". PadLeft never truncates, so a NextValue above 99999 or
                ' a negative number such as -5 ("000-5") changes the width.
                .AppendString(miNextValue.ToString.PadLeft(5, "0"c))
                .AppendString(miIncrement.ToString.PadLeft(4, "0"c))
                .AppendString(mtSectionName)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property
    Public Property NextValue() As Int32
        Get
            Return miNextValue
        End Get
        Set(ByVal value As Int32)
            miNextValue = value
        End Set
    End Property
    Public Property SectionType() As M_Enums.PPCLSectionType
        Get
            Return mePPCLSectionType
        End Get
        Set(ByVal value As M_Enums.PPCLSectionType)
            mePPCLSectionType = value
        End Set
    End Property
End Class
Public Class C_Marker_Prompt
    Private meResponseType As M_Enums.ResponseType = M_Enums.ResponseType.Required
    Private mtDefaultValue As String = ""
    Private mtDisplayedName As String = ""
    Public Property DefaultValue() As String
        Get
            Return mtDefaultValue
        End Get
        Set(ByVal value As String)
            mtDefaultValue = value
        End Set
    End Property
    Public Property DisplayedName() As String
        Get
            Return mtDisplayedName
        End Get
        Set(ByVal value As String)
            mtDisplayedName = value
        End Set
    End Property
    ''' <summary>
    '''Returns the marker key used to identify a Prompt of a certain type. It does not
    '''include the Prompt's Name or Default Value. Key for a:
    '''   Required Prompt is "P/"
    '''   Optional Prompt is "PO/"
    ''' </summary>
    ReadOnly Property Key() As String
        Get
            ' Any enum value other than Required or Optional gives an empty key. The marker then
            ' goes straight from "~@>" to the displayed name.
            Select Case meResponseType
                Case M_Enums.ResponseType.Required
                    Return "P/"
                Case M_Enums.ResponseType.Optional
                    Return "PO/"
                Case Else
                    Return ""
            End Select
        End Get
    End Property
    ''' <summary>
    ''' For example, a Required prompt named "Floor" with default "1" gives
    ''' "~@&gt;P/Floor^^1&lt;@~".
    ''' </summary>
    ReadOnly Property Marker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                .AppendString(Me.Key)
                .AppendString(mtDisplayedName)
                .AppendString("^^")
                .AppendString(mtDefaultValue)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property
    Public Property ResponseType() As M_Enums.ResponseType
        Get
            Return meResponseType
        End Get
        Set(ByVal value As M_Enums.ResponseType)
            meResponseType = value
        End Set
    End Property
End Class
''' <summary>
''' Its key is fixed at "PR/". DisplayedName comes first and SeparationString follows after "^^".
''' </summary>
Public Class C_Marker_Repeating_Prompt
    Private mtKey As String = "PR/"
    Private mtDisplayedName As String = ""
    Private mtSeparationString As String = ""
    Public Property SeparationString() As String
        Get
            Return mtSeparationString
        End Get
        Set(ByVal value As String)
            mtSeparationString = value
        End Set
    End Property
    Public Property DisplayedName() As String
        Get
            Return mtDisplayedName
        End Get
        Set(ByVal value As String)
            mtDisplayedName = value
        End Set
    End Property
    ReadOnly Property Key() As String
        Get
            Return mtKey
        End Get
    End Property
    ReadOnly Property Marker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                .AppendString(mtKey)
                .AppendString(mtDisplayedName)
                .AppendString("^^")
                .AppendString(mtSeparationString)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property
End Class
