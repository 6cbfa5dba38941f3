Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class dsUnprocessedReport
    Inherits Global.System.Data.DataSet
    
    Private tableUnprocessedOrder As UnprocessedOrderDataTable
    
    Public Sub New()
        MyBase.New
        Me.DataSetName = "dsUnprocessedReport"
        Me.tableUnprocessedOrder = New UnprocessedOrderDataTable()
        MyBase.Tables.Add(Me.tableUnprocessedOrder)
    End Sub
    
    Public ReadOnly Property UnprocessedOrder() As UnprocessedOrderDataTable
        Get
            Return Me.tableUnprocessedOrder
        End Get
    End Property
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable()>  _
    Public Class UnprocessedOrderDataTable
        Inherits Global.System.Data.TypedTableBase(Of UnprocessedOrderRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "UnprocessedOrder"
            MyBase.Columns.Add(New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("BlockName", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("PrisonerName", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("ReceiptNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("ItemName", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("OrderedQty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("OrderedDate", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns("ID").AutoIncrement = true
            MyBase.Columns("ID").AutoIncrementSeed = 1
            MyBase.Columns("ID").Unique = true
        End Sub
        
        Public Overloads Sub AddUnprocessedOrderRow(ByVal row As UnprocessedOrderRow)
            Me.Rows.Add(row)
        End Sub
        
        Public Function NewUnprocessedOrderRow() As UnprocessedOrderRow
            Return CType(Me.NewRow,UnprocessedOrderRow)
        End Function
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New UnprocessedOrderDataTable()
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New UnprocessedOrderRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(UnprocessedOrderRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class UnprocessedOrderRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
