''' <summary>
''' Builds the item tables that combo boxes bind to: column Combo_ID (Integer) as ValueMember and
''' Combo_Text (String) as DisplayMember, one row per item in array order.
''' </summary>
Module Module_ComboBox

    ''' <summary>
    ''' Items from a fixed list: the first ItemCount texts get the IDs 0, 1, 2, ...
    ''' </summary>
    Public Sub GenDataComboBox(ByVal ItemCount As Integer, ByVal ItemText() As String, ByRef DT_Combo As DataTable)
        Dim ItemID(ItemCount - 1) As Integer
        For i As Integer = 0 To ItemCount - 1
            ItemID(i) = i
        Next
        GenDataComboBoxFromDB(ItemCount, ItemID, ItemText, DT_Combo)
    End Sub

    ''' <summary>
    ''' Items with their own IDs, e.g. keys read from a table: item i is ItemID(i) with ItemText(i).
    ''' DT_Combo is replaced by a new table, so it may come in as Nothing or already filled.
    ''' </summary>
    Public Sub GenDataComboBoxFromDB(ByVal ItemCount As Integer, ByVal ItemID() As Integer, ByVal ItemText() As String, ByRef DT_Combo As DataTable)
        DT_Combo = New DataTable
        DT_Combo.Columns.Add("Combo_ID", GetType(Integer))
        DT_Combo.Columns.Add("Combo_Text", GetType(String))
        For i As Integer = 0 To ItemCount - 1
            DT_Combo.Rows.Add(ItemID(i), ItemText(i))
        Next
    End Sub

End Module
