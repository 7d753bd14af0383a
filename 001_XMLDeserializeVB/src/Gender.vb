''' <summary>
''' Names are the text the sex element must hold; renaming one changes the file format.
''' </summary>
Public Enum Gender
    Male
    Female
End Enum
