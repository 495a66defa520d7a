''' <summary>
''' Groups the program's enumerations in one module, so code can name these types without the module
''' prefix. Each enum takes implicit Integer values starting at 0 in declared order.
''' </summary>
Public Module M_Enums

    Enum FilterType
        Outline
        LineByLine
    End Enum

    Enum FindReplaceMode
        Find
        Replace
    End Enum

    Enum GetQualifier
        Include
        Exclude
        IncludeFrom
    End Enum

    Enum ListType
        LocalList
        PublicList
    End Enum

    Enum TypeOfLine
        NoMarker
        BlockStart
        BlockEnd
        Marker
    End Enum

    Enum ResponseType
        Required
        ''' <summary>
        ''' The brackets escape the Optional keyword so it can be used as a member name, referenced
        ''' as ResponseType.Optional.
        ''' </summary>
        [Optional]
    End Enum

    Enum BlockType
        BlockSingle
        BlockRepeating
    End Enum

    Enum FillerType
        ''' <summary>
        ''' Single is a type keyword, so it is bracketed here in the same way.
        ''' </summary>
        [Single]
        Persistent
    End Enum

    Enum FillerSide
        Left
        Right
    End Enum

    Enum LibViewExit
        Normal
        FullExit
    End Enum

    Enum HistoryType
        Block
        Marker
        Insert
        Section
    End Enum

    Enum HistoryDelete
        All
        SelectedOnly
        SelectedPlusAllPrevious
    End Enum

    ''' <summary>
    ''' Friend keeps this enum within the assembly, while the enums declared without a modifier are
    ''' Public.
    ''' </summary>
    Friend Enum AppMode
        Evaluation
        Activation
    End Enum

    ''' <summary>
    ''' The result of M_Common.KeepChangedData: 0 save, 1 do not save, 2 cancel.
    ''' </summary>
    Enum DataChanged
        Save
        NotSave
        Cancel
    End Enum

    Enum PPCLSectionType
        Begin
        Incremental
        Unknown
    End Enum
End Module
