Module Utils

    ''' <summary>
    ''' Selects the index when the combo has it; otherwise the combo stays as it is.
    ''' </summary>
    Friend Sub Combo_SetIndex(ByVal Combo As ComboBox, ByVal Index As Integer)
        If Index >= 0 And Index < Combo.Items.Count Then Combo.SelectedIndex = Index
    End Sub

End Module
