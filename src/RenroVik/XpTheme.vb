' Lists five theme values, None first, in the RenroVik namespace.
Namespace RenroVik
Public Enum XpTheme
    None
    Blue
    Silver
    Green
    Gray
End Enum

End Namespace
