''' <summary>
''' Binds the dgAcc grid to frmMain's AccTable so accessorial charges can be viewed and edited in
''' place. On validation, any edits are committed to the table and frmMain.AccChanged is set.
''' </summary>
Public Class frmAccessorials

    Private Sub frmAccessorials_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgAcc
            .AutoGenerateColumns = False
            'Configure columns to display from AccTable
            ' Columns are bound by index, so the designer column order must not change.
            .Columns(0).DataPropertyName = "AccDesc"
            .Columns(1).DataPropertyName = "AccAuto"

            ' Each charge basis maps to an integer code from 0 to 4 stored in AccPc. The combo
            ' column shows myName and writes myValue, so a row holding 2 displays Per Cwt.
            Dim PCDataSource As New Collection
            With colPC
                PCDataSource.Add(New NameIntValue("% Net Freight", 0)) ' = 0
                PCDataSource.Add(New NameIntValue("Dollars", 1)) ' = 1
                PCDataSource.Add(New NameIntValue("Per Cwt", 2)) ' = 2
                PCDataSource.Add(New NameIntValue("% COD Amount", 3)) '=3
                PCDataSource.Add(New NameIntValue("% Gross Freight", 4)) '=4
                .DataSource = PCDataSource
                .DisplayMember = "myName"
                .ValueMember = "myValue"
                .DataPropertyName = "AccPc"
            End With

            .Columns(3).DataPropertyName = "AccValue"
            .Columns(4).DataPropertyName = "AccMin"
            .Columns(5).DataPropertyName = "AccMax"
            ' Because AutoGenerateColumns is off, only the columns mapped above show data once the
            ' table is bound.
            .DataSource = frmMain.GetAccDataSet.Tables("AccTable")
        End With
    End Sub

    Private Sub frmAccessorials_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating
        ' AcceptChanges clears the row states, so afterwards AccChanged is the only record that
        ' edits were made. It is set only when GetChanges finds added, modified or deleted rows.
        If frmMain.GetAccDataSet.Tables(0).GetChanges() IsNot Nothing Then
            frmMain.GetAccDataSet.Tables(0).AcceptChanges()
            frmMain.AccChanged = True
        End If
    End Sub

End Class
