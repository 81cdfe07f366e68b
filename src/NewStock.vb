''' <summary>
''' Value record pairing the text fields dat, des and loc with the Double fields pur, iss and bal.
''' </summary>
Structure NewStock
    Public dat As String
    Public pur, iss, bal As Double
    Public des, loc As String
End Structure
