Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet holding clsDbManufacturers' typed table under its table name "Manufacturers", so the
''' DAL's Fill(ds, "Manufacturers") loads into that table.
''' </summary>
Friend Class clsDsManufacturers
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "Manufacturers"
        MyBase.Tables.Add(New clsDbManufacturers.clsDtManufacturers())
    End Sub

End Class
