' Bit-flag options for a file move, with values matching the Win32 MoveFileEx flags, combined with
' Or; for example, ReplaceExisting Or WriteThrough gives &H9.
Imports System.Runtime.InteropServices

#Region "Public Enums"

<Flags> _
Public Enum MoveFileFlag
    None = &H0
    ReplaceExisting = &H1
    CopyAllowed = &H2
    DelayUntilReboot = &H4
    WriteThrough = &H8
    CreateHardLink = &H10
    FailIfNotTrackable = &H20
End Enum

#End Region
