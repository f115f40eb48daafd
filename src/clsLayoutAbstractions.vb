''' <summary>
''' Two enumerations, one for a load mode and one for a form control kind.
''' </summary>
Public Enum eLoadType
    loadExternal = -1
    loadDirect = 0
End Enum

Public Enum enumControlType
    [ctlDateTimePicker] = 2
    [ctlNumTextBox] = 3
    [ctlDropDown] = 4
    [ctlCheckBox] = 5
    [ctlFormTitle] = 0
    [ctlOthers] = -1
End Enum
