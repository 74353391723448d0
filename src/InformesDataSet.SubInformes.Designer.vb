Option Strict Off
Option Explicit On

Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SubInformesDataTable
        Inherits Global.System.Data.TypedTableBase(Of SubInformesRow)
        
        Private columnMemo2 As Global.System.Data.DataColumn
        
        Private columnMemo3 As Global.System.Data.DataColumn
        
        Private columnMemo4 As Global.System.Data.DataColumn
        
        Private columnMemo5 As Global.System.Data.DataColumn
        
        Private columnEntero1 As Global.System.Data.DataColumn
        
        Private columnEntero2 As Global.System.Data.DataColumn
        
        Private columnEntero3 As Global.System.Data.DataColumn
        
        Private columnDoble1 As Global.System.Data.DataColumn
        
        Private columnDoble2 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Memo2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemo2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Memo3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemo3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Memo4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemo4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Memo5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemo5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Entero1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntero1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Entero2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntero2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Entero3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnEntero3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Doble1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoble1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Doble2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoble2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SubInformesRow
            Get
                Return CType(Me.Rows(index),SubInformesRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SubInformesRowChanging As SubInformesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SubInformesRowChanged As SubInformesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SubInformesRowDeleting As SubInformesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SubInformesRowDeleted As SubInformesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddSubInformesRow(ByVal row As SubInformesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddSubInformesRow( _
                    ByVal Texto1 As String,  _
                    ByVal Texto2 As String,  _
                    ByVal Texto3 As String,  _
                    ByVal Texto4 As String,  _
                    ByVal Texto5 As String,  _
                    ByVal Texto6 As String,  _
                    ByVal Texto7 As String,  _
                    ByVal Texto8 As String,  _
                    ByVal Texto9 As String,  _
                    ByVal Texto10 As String,  _
                    ByVal Texto11 As String,  _
                    ByVal Texto12 As String,  _
                    ByVal Texto13 As String,  _
                    ByVal Texto14 As String,  _
                    ByVal Texto15 As String,  _
                    ByVal Texto16 As String,  _
                    ByVal Texto17 As String,  _
                    ByVal Texto18 As String,  _
                    ByVal Texto19 As String,  _
                    ByVal Texto20 As String,  _
                    ByVal Numerico1 As Double,  _
                    ByVal Numerico2 As Double,  _
                    ByVal Numerico3 As Double,  _
                    ByVal Numerico4 As Double,  _
                    ByVal Numerico5 As Double,  _
                    ByVal Numerico6 As Double,  _
                    ByVal Numerico7 As Double,  _
                    ByVal Numerico8 As Double,  _
                    ByVal Numerico9 As Double,  _
                    ByVal Numerico10 As Double,  _
                    ByVal Numerico11 As Double,  _
                    ByVal Numerico12 As Double,  _
                    ByVal Numerico13 As Double,  _
                    ByVal Numerico14 As Double,  _
                    ByVal Numerico15 As Double,  _
                    ByVal Numerico16 As Double,  _
                    ByVal Numerico17 As Double,  _
                    ByVal Numerico18 As Double,  _
                    ByVal Numerico19 As Double,  _
                    ByVal Numerico20 As Double,  _
                    ByVal Memo1 As String,  _
                    ByVal Fecha1 As Date,  _
                    ByVal Fecha2 As Date,  _
                    ByVal Fecha3 As Date,  _
                    ByVal Fecha4 As Date,  _
                    ByVal Fecha5 As Date,  _
                    ByVal Numerico21 As Double,  _
                    ByVal Numerico22 As Double,  _
                    ByVal Texto21 As String,  _
                    ByVal Texto22 As String,  _
                    ByVal Texto23 As String,  _
                    ByVal Texto24 As String,  _
                    ByVal Texto25 As String,  _
                    ByVal Texto26 As String,  _
                    ByVal Texto27 As String,  _
                    ByVal Texto28 As String,  _
                    ByVal Texto29 As String,  _
                    ByVal Texto30 As String,  _
                    ByVal Texto31 As String,  _
                    ByVal Texto32 As String,  _
                    ByVal Texto33 As String,  _
                    ByVal Texto34 As String,  _
                    ByVal Texto35 As String,  _
                    ByVal Memo2 As String,  _
                    ByVal Memo3 As String,  _
                    ByVal Memo4 As String,  _
                    ByVal Memo5 As String,  _
                    ByVal Entero1 As Double,  _
                    ByVal Entero2 As Double,  _
                    ByVal Entero3 As Double,  _
                    ByVal Doble1 As Double,  _
                    ByVal Doble2 As Double) As SubInformesRow
            Dim rowSubInformesRow As SubInformesRow = CType(Me.NewRow,SubInformesRow)
            Dim columnValuesArray() As Object = Global.AppCore.ObjectArrayFactory.CreateArray(Global.AppCore.ColumnOffsets.GetFlagValue(11548))
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11552)) = Texto1
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11556)) = Texto2
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11560)) = Texto3
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11564)) = Texto4
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11568)) = Texto5
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11572)) = Texto6
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11576)) = Texto7
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11580)) = Texto8
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11584)) = Texto9
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11588)) = Texto10
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11592)) = Texto11
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11596)) = Texto12
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11600)) = Texto13
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11604)) = Texto14
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11608)) = Texto15
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11612)) = Texto16
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11616)) = Texto17
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11620)) = Texto18
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11624)) = Texto19
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11628)) = Texto20
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11632)) = Numerico1
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11636)) = Numerico2
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11640)) = Numerico3
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11644)) = Numerico4
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11648)) = Numerico5
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11652)) = Numerico6
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11656)) = Numerico7
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11660)) = Numerico8
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11664)) = Numerico9
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11668)) = Numerico10
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11672)) = Numerico11
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11676)) = Numerico12
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11680)) = Numerico13
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11684)) = Numerico14
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11688)) = Numerico15
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11692)) = Numerico16
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11696)) = Numerico17
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11700)) = Numerico18
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11704)) = Numerico19
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11708)) = Numerico20
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11712)) = Memo1
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11716)) = Fecha1
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11720)) = Fecha2
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11724)) = Fecha3
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11728)) = Fecha4
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11732)) = Fecha5
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11736)) = Numerico21
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11740)) = Numerico22
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11744)) = Texto21
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11748)) = Texto22
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11752)) = Texto23
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11756)) = Texto24
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11760)) = Texto25
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11764)) = Texto26
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11768)) = Texto27
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11772)) = Texto28
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11776)) = Texto29
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11780)) = Texto30
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11784)) = Texto31
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11788)) = Texto32
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11792)) = Texto33
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11796)) = Texto34
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11800)) = Texto35
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11804)) = Memo2
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11808)) = Memo3
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11812)) = Memo4
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11816)) = Memo5
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11820)) = Entero1
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11824)) = Entero2
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11828)) = Entero3
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11832)) = Doble1
            columnValuesArray(Global.AppCore.ColumnOffsets.GetFlagValue(11836)) = Doble2
            rowSubInformesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSubInformesRow)
            Return rowSubInformesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SubInformesDataTable = CType(MyBase.Clone,SubInformesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SubInformesDataTable()
        End Function
        
    End Class
    
End Class
