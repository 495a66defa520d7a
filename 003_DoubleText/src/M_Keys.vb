' Holds the fixed marker strings of the DoubleText file format: file labels, header lines,
' formatting key codes and built-in keyword names. Every member is a Friend constant, so the
' module has no state and its values need no setup or call order.
Imports System.IO
Imports tgs

Module M_Keys
    'file format markers    
    Friend Const strDBC_FILE_LABEL As String = "~~~DOUBLETEXT"
    ''' <summary>
    ''' Built by appending to strDBC_FILE_LABEL, so it reads "~~~DOUBLETEXT/PPCL"; a
    ''' leading-substring test against the base label alone also matches this label and the filter
    ''' label.
    ''' </summary>
    Friend Const strDBC_FILE_PPCL_LABEL As String = strDBC_FILE_LABEL & "/PPCL"
    ''' <summary>
    ''' The trailing space is part of the marker, so any title text would begin after "~~~CCTITLE:
    ''' ".
    ''' </summary>
    Friend Const strDBC_FILE_TITLE As String = "~~~CCTITLE: "
    Friend Const strDBC_FILE_HEADER_START As String = "~~~CCHEADERSTART"
    Friend Const strDBC_FILE_HEADER_END As String = "~~~CCHEADEREND"
    'document formatting keywords
    Friend Const strKEYWORD_PREFIX As String = "~@>"
    ''' <summary>
    ''' The suffix is the prefix's characters in reverse order.
    ''' </summary>
    Friend Const strKEYWORD_SUFFIX As String = "<@~"
    Friend Const strCOMMENT_KEY As String = "|"
    ''' <summary>
    ''' Each key code ends in "/" and no two-character key has a slash before its last character, so
    ''' no key is a leading substring of another; "F/" and "FE/" differ at their second character.
    ''' </summary>
    Friend Const strBLOCK_SINGLE_KEY As String = "BB/"
    Friend Const strBLOCK_REPEATING_KEY As String = "RB/"
    Friend Const strBLOCK_END_KEY As String = "BE/"
    Friend Const strLIST_BEGIN_KEY As String = "LB/"
    Friend Const strLIST_ITEM_KEY As String = "LI/"
    Friend Const strLIST_END_KEY As String = "LE/"
    Friend Const strMESSAGE_BEGIN_KEY As String = "MM/"
    Friend Const strMESSAGE_END_KEY As String = "ME/"
    Friend Const strAUTO_INSERT_ON_KEY As String = "AN/"
    Friend Const strAUTO_INSERT_OFF_KEY As String = "AF/"
    Friend Const strFILL_KEY As String = "F/"
    Friend Const strPERSISTENT_FILL_KEY As String = "FP/"
    Friend Const strFILL_END_KEY As String = "FE/"
    Friend Const strPROMPT_KEY As String = "P/"
    Friend Const strPROMPT_OPTIONAL_KEY As String = "PO/"
    Friend Const strPROMPT_REPEATING_KEY As String = "PR/"
    Friend Const strINSERT_KEY As String = "I/"
    Friend Const strLINE_LENGTH_KEY As String = "G/"
    Friend Const strLINE_LENGTH_END_KEY As String = "GE/"
    Friend Const strLIST_LOCAL_KEY As String = "LL/"
    Friend Const strLIST_PUBLIC_KEY As String = "LP/"
    Friend Const strLIST_TREE_KEY As String = "LT/"
    'document formatting keywords unique to PPCL
    Friend Const strPPCL_SECT_BEGIN_KEY As String = "CB/"
    Friend Const strPPCL_SECT_END_KEY As String = "CE/"
    Friend Const strPPCL_SECT_INCR_KEY As String = "CI/"
    'default keywords    
    Friend Const strKEYWORD_ACT_REVIEW As String = "ACTRVW"
    Friend Const strKEYWORD_RESP_HISTORY As String = "RESHST"
    Friend Const strKEYWORD_DATE As String = "DATE"
    ''' <summary>
    ''' "HH:MM" is a leading substring of "HH:MM:SS", so a prefix match cannot tell them apart
    ''' unless the longer name is tried first.
    ''' </summary>
    Friend Const strKEYWORD_HHMM As String = "HH:MM"
    Friend Const strKEYWORD_HHMMSS As String = "HH:MM:SS"
    ''' <summary>
    ''' Both spellings are kept as separate constants, with and without the underscore.
    ''' </summary>
    Friend Const strKEYWORD_LONG_DATE1 As String = "LONG_DATE"
    Friend Const strKEYWORD_LONG_DATE2 As String = "LONGDATE"
    Friend Const strKEYWORD_FORMAL_DATE1 As String = "FRML_DATE"
    Friend Const strKEYWORD_FORMAL_DATE2 As String = "FRMLDATE"
    Friend Const strKEYWORD_WEEKDAY As String = "WDAY"
    Friend Const strKEYWORD_LONG_WEEKDAY As String = "WEEKDAY"
    Friend Const strKEYWORD_LA_GENL_DATE As String = "LAGD"
    Friend Const strKEYWORD_LA_LONG_DATE As String = "LALD"
    Friend Const strKEYWORD_LA_MEDIUM_DATE As String = "LAMD"
    Friend Const strKEYWORD_LA_SHORT_DATE As String = "LASD"
    Friend Const strKEYWORD_LA_LONG_TIME As String = "LALT"
    Friend Const strKEYWORD_LA_MEDIUM_TIME As String = "LAMT"
    Friend Const strKEYWORD_LA_SHORT_TIME As String = "LAST"
    'unique filter file markers
    Friend Const strFILTER_FILE_LABEL As String = strDBC_FILE_LABEL & "/FILTER"
    Friend Const strFILTER_OUTLINE_HEADER As String = "~~~OUTLINE"
    Friend Const strFILTER_LINEBYLINE_HEADER As String = "~~~LINEBYLINE"
End Module
