Public Enum eLoadType
    loadExternal = -1
    loadDirect = 0
End Enum

''' <summary>
''' Declaration order differs from numeric order; value 1 is unassigned.
''' </summary>
Public Enum enumControlType
    [ctlTextBox] = 2
    [ctlNumTextBox] = 3
    [ctlCombo] = 4
    [ctlCheckBox] = 5
    [ctlForm] = 0
    [ctlFrame] = -1
End Enum
