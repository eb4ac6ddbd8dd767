''' <summary>
''' Record of one customer-item price row: single-unit selector, four unit prices and unit-1 retail.
''' </summary>
Public Class clsLANTAZOPriceLine
    Public strCustNum As String
    Public strItemNum As String
    Public intSSUnit As Integer
    Public sngU1Price As Single
    Public sngU2Price As Single
    Public sngU3Price As Single
    Public sngU4Price As Single
    Public sngU1Retail As Single
End Class
