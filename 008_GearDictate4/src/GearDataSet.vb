Partial Public Class GearDataSet

    '
    ' Routine to reset the GearDataSet.
    '
    ' It clears both tables and creates a *new* GPDI record.
    Public Sub ResetData()
        GPDI.Clear()
        ' New row takes column defaults: empty strings, zeros, false.
        GPDI.AddGPDIRow(GPDI.NewGPDIRow)
        GPBT.Clear()
        ' Marks the blank row as unchanged rather than pending.
        AcceptChanges()
    End Sub

End Class
