''' <summary>
''' The VB6 VarType constants that Microsoft.VisualBasic.Constants does not carry.
''' </summary>
Friend Module VariantTypeConstants
    Public Const vbShort As VariantType = VariantType.Short
    Public Const vbError As VariantType = VariantType.Error
    Public Const vbDataObject As VariantType = VariantType.DataObject
End Module
