''' <summary>
''' Holds program-wide Color fields, one per command kind; they are writable, so any change reaches
''' every later reader.
''' </summary>
Module colors
    Public cmd_save As Color = Color.Khaki
    Public cmd_clear As Color = Color.LightGray
    Public cmd_edit As Color = Color.PaleTurquoise
    Public cmd_delete As Color = Color.Salmon
    Public cmd_search As Color = Color.Plum
    Public cmd_print As Color = Color.LightGreen
    Public cmd_close As Color = Color.Lavender
End Module
