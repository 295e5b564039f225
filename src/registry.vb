''' <summary>
''' The constant table that a lookup screen shows, and the layout chosen for it: 0 multi-value,
''' 1 single key, 2 two keys, 3 grid.
''' </summary>
Module registry
    Public tablename As String
    Public selection As Integer
End Module
