''' <summary>
''' The input part of dlgFormReport: the parameters a new report asks for, and their check.
''' </summary>
Public Interface inputInterface
    Function GetInputParameters() As Hashtable
    Function checkInputValues() As Boolean
End Interface
