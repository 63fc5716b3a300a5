''' <summary>
''' The level buttons radLevel1 to radLevel6; formMain uses them as plain radio buttons.
''' </summary>
Public Class clsRadioButton
    Inherits RadioButton
End Class
