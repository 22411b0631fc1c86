''' <summary>
''' Typed DataSet returned by clsDbStocktake: it holds clsDtStocktake under the table name
''' "Stocktake", the name the DAL fills.
''' </summary>
Friend Class clsDsStocktake
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "Stocktake"
        MyBase.Tables.Add(New clsDbStocktake.clsDtStocktake())
    End Sub

End Class
