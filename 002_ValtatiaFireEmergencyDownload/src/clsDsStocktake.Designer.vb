''' <summary>
''' Typed DataSet returned by clsDbStocktake: it holds clsDtStocktake under the table name
''' "Stocktake", the name the DAL fills.
''' </summary>
Friend Class clsDsStocktake
    Inherits Global.System.Data.DataSet

    Private dtStocktake As clsDbStocktake.clsDtStocktake

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "Stocktake"
        Me.dtStocktake = New clsDbStocktake.clsDtStocktake()
        MyBase.Tables.Add(Me.dtStocktake)
    End Sub

    Public ReadOnly Property Stocktake() As clsDbStocktake.clsDtStocktake
        Get
            Return Me.dtStocktake
        End Get
    End Property

End Class
