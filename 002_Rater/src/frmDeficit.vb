''' <summary>
''' Takes a rate DataSet, rewrites columns 1 to 8 of each RateTable row against fixed claim
''' thresholds capped by frmMain.GetDefMax, puts 999999 in column 9, and shows the result in dgWt.
''' </summary>
Public Class frmDeficit
    WriteOnly Property SetRateBlockGrid() As DataSet
        Set(ByVal Value As DataSet)
            'Sets the rate block data grid
            Dim DropLimit, ClmLimits(8) As Int32
            Dim ds As New DataSet
            Dim dr As DataRow
            Dim dc As DataGridViewColumn
            ' Define collection of clmm values
            ClmLimits(0) = 0
            ClmLimits(1) = 500
            ClmLimits(2) = 1000
            ClmLimits(3) = 2000
            ClmLimits(4) = 5000
            ClmLimits(5) = 10000
            ClmLimits(6) = 20000
            ClmLimits(7) = 30000
            ClmLimits(8) = 40000
            DropLimit = frmMain.GetDefMax
            ds.Merge(Value)
            For Each dr In ds.Tables("RateTable").Rows
                For ic = 1 To 8
                    ' Columns run in ascending order, so dr(ic + 1) is still unchanged when it is
                    ' read.
                    If ClmLimits(ic) <= DropLimit Then
                        ' Example: dr(2)=10, threshold 500, dr(1)=5 gives Int(10*500/5)=1000.
                        dr(ic) = Int(dr(ic + 1) * ClmLimits(ic) / dr(ic))
                    Else
                        dr(ic) = ClmLimits(ic)
                    End If
                Next
                ' Set only after the loop, because ic=8 reads the old dr(9).
                dr(9) = 999999
            Next
            dgWt.DataSource = ds
            dgWt.DataMember = "RateTable"
            For Each dc In dgWt.Columns
                dc.Width = 67
            Next
        End Set
    End Property
End Class
