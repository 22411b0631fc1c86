' Gives typed access to one row of the Jobs table: each column has a property that casts the
' stored value, plus IsXNull and SetXNull methods that test for or store DBNull. The getters catch
' the InvalidCastException that a DBNull cell causes and rethrow it as StrongTypingException, so
' callers must check IsXNull before reading a column that may be empty. Every accessor finds its
' column through m_dtJobs, the owning typed table, so that field must be set before any member is
' used. clsDtJobsRowChangeEventArgs carries a row and its DataRowAction to
' JobsRowChangeEventHandler handlers.
Partial Friend NotInheritable Class clsDbJobs
    Partial Friend Class clsDrJobs
        Inherits DataRow

        Public Function IsPaintCodeNull() As Boolean
            ' DataRow.IsNull is True only for DBNull, the value SetPaintCodeNull stores.
            Return Me.IsNull(Me.m_dtJobs.PaintCodeColumn)
        End Function

        Public Sub SetPaintCodeNull()
            ' Stores DBNull, the form the matching IsNull method recognizes.
            Me(Me.m_dtJobs.PaintCodeColumn) = System.Convert.DBNull
        End Sub
#Region "Qty"
        Public Property Qty() As String
            Get
                Try
                    ' In Visual Basic, CType from DBNull to String throws InvalidCastException,
                    ' the only failure this Try catches; the original exception is kept as the
                    ' inner exception.
                    Return CType(Me(Me.m_dtJobs.QtyColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Qty' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                ' Storing a value here is the only way the shown code clears the null state that
                ' SetQtyNull sets.
                Me(Me.m_dtJobs.QtyColumn) = Value
            End Set
        End Property

        Public Function IsQtyNull() As Boolean
            ' Check this before reading Qty, since the getter throws on DBNull.
            Return Me.IsNull(Me.m_dtJobs.QtyColumn)
        End Function

        Public Sub SetQtyNull()
            Me(Me.m_dtJobs.QtyColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "UOM"
        Public Property UOM() As String
            Get
                Try
                    ' Same pattern as Qty: a DBNull cell makes the cast fail, and the failure is
                    ' rethrown as StrongTypingException.
                    Return CType(Me(Me.m_dtJobs.UOMColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'UOM' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtJobs.UOMColumn) = Value
            End Set
        End Property

        Public Function IsUOMNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.UOMColumn)
        End Function

        Public Sub SetUOMNull()
            Me(Me.m_dtJobs.UOMColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "AdditionalInfo"
        Public Property AdditionalInfo() As String
            Get
                Try
                    ' Text column read like Qty; an empty cell throws instead of returning Nothing
                    ' or an empty string.
                    Return CType(Me(Me.m_dtJobs.AdditionalInfoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AdditionalInfo' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtJobs.AdditionalInfoColumn) = Value
            End Set
        End Property

        Public Function IsAdditionalInfoNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.AdditionalInfoColumn)
        End Function

        Public Sub SetAdditionalInfoNull()
            Me(Me.m_dtJobs.AdditionalInfoColumn) = System.Convert.DBNull
        End Sub
#End Region

#Region "CreatedBy"
        Public Property CreatedBy() As String
            Get
                Try
                    ' Same cast-and-rethrow pattern as the other text columns.
                    Return CType(Me(Me.m_dtJobs.CreatedByColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CreatedBy' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtJobs.CreatedByColumn) = Value
            End Set
        End Property

        Public Function IsCreatedByNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.CreatedByColumn)
        End Function

        Public Sub SetCreatedByNull()
            Me(Me.m_dtJobs.CreatedByColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "EnteredDate"
        Public Property EnteredDate() As Date
            Get
                Try
                    ' Date columns cast with CType to Date; DBNull has no Date form, so an unset
                    ' cell throws and IsEnteredDateNull must be checked first.
                    Return CType(Me(Me.m_dtJobs.EnteredDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'EnteredDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                ' Setting always stores a concrete Date, so SetEnteredDateNull is the only way
                ' back to an empty cell.
                Me(Me.m_dtJobs.EnteredDateColumn) = Value
            End Set
        End Property

        Public Function IsEnteredDateNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.EnteredDateColumn)
        End Function

        Public Sub SetEnteredDateNull()
            Me(Me.m_dtJobs.EnteredDateColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "PickupTime"
        Public Property PickupTime() As Date
            Get
                Try
                    ' Same Date pattern as EnteredDate; an unset pickup time throws on read.
                    Return CType(Me(Me.m_dtJobs.PickupTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PickupTime' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dtJobs.PickupTimeColumn) = Value
            End Set
        End Property

        Public Function IsPickupTimeNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.PickupTimeColumn)
        End Function

        Public Sub SetPickupTimeNull()
            Me(Me.m_dtJobs.PickupTimeColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "IsFinished"
        Public Property IsFinished() As Boolean
            Get
                Try
                    ' A DBNull cell is neither True nor False; the getter throws, so
                    ' IsIsFinishedNull is the only way to tell an unset flag from False.
                    Return CType(Me(Me.m_dtJobs.IsFinishedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsFinished' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dtJobs.IsFinishedColumn) = Value
            End Set
        End Property

        Public Function IsIsFinishedNull() As Boolean
            ' The doubled prefix comes from the column name IsFinished combined with the IsXNull
            ' pattern.
            Return Me.IsNull(Me.m_dtJobs.IsFinishedColumn)
        End Function

        Public Sub SetIsFinishedNull()
            Me(Me.m_dtJobs.IsFinishedColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "FinishedDate"
        Public Property FinishedDate() As Date
            Get
                Try
                    ' This code links FinishedDate to IsFinished in neither direction; setting one
                    ' leaves the other untouched.
                    Return CType(Me(Me.m_dtJobs.FinishedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FinishedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dtJobs.FinishedDateColumn) = Value
            End Set
        End Property

        Public Function IsFinishedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.FinishedDateColumn)
        End Function

        Public Sub SetFinishedDateNull()
            Me(Me.m_dtJobs.FinishedDateColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "IsDeleted"
        Public Property IsDeleted() As Boolean
            Get
                Try
                    ' Boolean read like IsFinished; an unset flag throws rather than reading as
                    ' False.
                    Return CType(Me(Me.m_dtJobs.IsDeletedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsDeleted' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dtJobs.IsDeletedColumn) = Value
            End Set
        End Property

        Public Function IsIsDeletedNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.IsDeletedColumn)
        End Function

        Public Sub SetIsDeletedNull()
            Me(Me.m_dtJobs.IsDeletedColumn) = System.Convert.DBNull
        End Sub
#End Region
#Region "DeletedDate"
        Public Property DeletedDate() As Date
            Get
                Try
                    ' Same Date pattern; nothing here sets or checks IsDeleted together with this
                    ' value.
                    Return CType(Me(Me.m_dtJobs.DeletedDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'DeletedDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dtJobs.DeletedDateColumn) = Value
            End Set
        End Property

        Public Function IsDeletedDateNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.DeletedDateColumn)
        End Function

        Public Sub SetDeletedDateNull()
            Me(Me.m_dtJobs.DeletedDateColumn) = System.Convert.DBNull
        End Sub
#End Region

#Region "PaintMixer"
        Public Property PaintMixer() As String
            Get
                Try
                    ' Last text column, read with the same cast-and-rethrow pattern.
                    Return CType(Me(Me.m_dtJobs.PaintMixerColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PaintMixer' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtJobs.PaintMixerColumn) = Value
            End Set
        End Property

        Public Function IsPaintMixerNull() As Boolean
            Return Me.IsNull(Me.m_dtJobs.PaintMixerColumn)
        End Function

        Public Sub SetPaintMixerNull()
            ' Stores DBNull so IsPaintMixerNull reports True afterwards.
            Me(Me.m_dtJobs.PaintMixerColumn) = System.Convert.DBNull
        End Sub
#End Region
    End Class

    '''<summary>
    ''' Row event argument class
    '''</summary>
    Friend Class clsDtJobsRowChangeEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Row and action are set once in the constructor and then exposed only through read-only
        ''' properties.
        ''' </summary>
        Private eventRow As clsDrJobs
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Neither argument is checked here, so a Nothing row reaches handlers unchanged.
        ''' </summary>
        Public Sub New(ByVal row As clsDrJobs, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub


        Public ReadOnly Property Row() As clsDrJobs
            Get
                Return Me.eventRow
            End Get
        End Property


        ''' <summary>
        ''' The DataRowAction tells handlers which change, such as Add, Change or Delete, the event
        ''' reports.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
