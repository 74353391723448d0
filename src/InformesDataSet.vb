''' <summary>
''' The typed DataSet of the reports: the Informes table and SubInformes, which takes the same
''' columns.
''' </summary>
Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Created once in the constructor and never replaced, so the Informes property returns the
    ''' same table for the whole life of the DataSet.
    ''' </summary>
    Private ReadOnly tableInformes As InformesDataTable
    Private ReadOnly tableSubInformes As SubInformesDataTable

    ''' <summary>
    ''' Adds the tables in this order, so Tables(0) is Informes and Tables(1) is SubInformes.
    ''' </summary>
    Public Sub New()
        Me.DataSetName = "InformesDataSet"
        Me.tableInformes = New InformesDataTable()
        Me.Tables.Add(Me.tableInformes)
        Me.tableSubInformes = New SubInformesDataTable()
        Me.Tables.Add(Me.tableSubInformes)
    End Sub

    Public ReadOnly Property Informes() As InformesDataTable
        Get
            Return Me.tableInformes
        End Get
    End Property

    Public ReadOnly Property SubInformes() As SubInformesDataTable
        Get
            Return Me.tableSubInformes
        End Get
    End Property

    Partial Public Class InformesDataTable
        Public Sub New()
            ' The name is set before the columns exist. SubInformes copies these columns, so any
            ' column added here also appears there.
            Me.TableName = "Informes"
            Me.InitializeColumns()
        End Sub

        ''' <summary>
        ''' Makes NewRow and Load on this table produce InformesRow instances. GetRowType below must
        ''' name the same type.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InformesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InformesRow)
        End Function
    End Class

    Partial Public Class SubInformesDataTable
        Public Sub New()
            Me.TableName = "SubInformes"
            ' Builds a separate Informes table only to read its columns. Only the name, data type
            ' and MaxLength of each column are carried over to SubInformes.
            For Each columna As Global.System.Data.DataColumn In New InformesDataTable().Columns
                MyBase.Columns.Add(New Global.System.Data.DataColumn(columna.ColumnName, columna.DataType) With {.MaxLength = columna.MaxLength})
            Next
            ' Must run after the columns are added, because it binds each column field by name. A
            ' name that is not in the collection leaves its field as Nothing.
            Me.InitVars()
        End Sub

        Friend Sub InitVars()
            Me.columnMemo2 = MyBase.Columns("Memo2")
            Me.columnMemo3 = MyBase.Columns("Memo3")
            Me.columnMemo4 = MyBase.Columns("Memo4")
            Me.columnMemo5 = MyBase.Columns("Memo5")
            Me.columnEntero1 = MyBase.Columns("Entero1")
            Me.columnEntero2 = MyBase.Columns("Entero2")
            Me.columnEntero3 = MyBase.Columns("Entero3")
            Me.columnDoble1 = MyBase.Columns("Doble1")
            Me.columnDoble2 = MyBase.Columns("Doble2")
        End Sub

        ''' <summary>
        ''' This is why rows of SubInformes are SubInformesRow, which lets the typed event handlers
        ''' below cast e.Row to that type.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SubInformesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SubInformesRow)
        End Function

        ''' <summary>
        ''' The base call comes first, so the generic RowChanged event fires before the typed
        ''' SubInformesRowChanged event. The same order holds in the three handlers below.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SubInformesRowChanged(Me, New SubInformesRowChangeEvent(CType(e.Row, SubInformesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SubInformesRowChanging(Me, New SubInformesRowChangeEvent(CType(e.Row, SubInformesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SubInformesRowDeleted(Me, New SubInformesRowChangeEvent(CType(e.Row, SubInformesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SubInformesRowDeleting(Me, New SubInformesRowChangeEvent(CType(e.Row, SubInformesRow), e.Action))
        End Sub
    End Class

    Partial Public Class InformesRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Friend: outside code gets rows through the table's NewRow rather than by building them
        ''' directly.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class SubInformesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>
    ''' The signature shared by the typed SubInformes row events, which pass a
    ''' SubInformesRowChangeEvent instead of the generic arguments.
    ''' </summary>
    Public Delegate Sub SubInformesRowChangeEventHandler(ByVal sender As Object, ByVal e As SubInformesRowChangeEvent)

    Public Class SubInformesRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Captures the row and the action when the event is raised. Both properties are read-only
        ''' and set only here.
        ''' </summary>
        Public Sub New(ByVal row As SubInformesRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub

        Public ReadOnly Property Row() As SubInformesRow
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
    End Class
End Class
