Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet holding clsDbPaintMixers' typed table under its table name "PaintMixers", so the
''' DAL's Fill(ds, "PaintMixers") loads into that table.
''' </summary>
Friend Class clsDsPaintMixers
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "PaintMixers"
        MyBase.Tables.Add(New clsDbPaintMixers.clsDtPaintMixers())
    End Sub

End Class
