Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class dsCMSPickingSlip
    Inherits Global.System.Data.DataSet
    
    Private tableCMSPickingSlip As CMSPickingSlipDataTable
    
    Public Sub New()
        MyBase.New
        Me.DataSetName = "dsCMSPickingSlip"
        Me.tableCMSPickingSlip = New CMSPickingSlipDataTable()
        MyBase.Tables.Add(Me.tableCMSPickingSlip)
    End Sub
    
    Public ReadOnly Property CMSPickingSlip() As CMSPickingSlipDataTable
        Get
            Return Me.tableCMSPickingSlip
        End Get
    End Property
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable()>  _
    Public Class CMSPickingSlipDataTable
        Inherits Global.System.Data.TypedTableBase(Of CMSPickingSlipRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "CMSPickingSlip"
            MyBase.Columns.Add(New Global.System.Data.DataColumn("ItemDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("Quantity", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
            MyBase.Columns.Add(New Global.System.Data.DataColumn("Price", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        
        Public Overloads Sub AddCMSPickingSlipRow(ByVal row As CMSPickingSlipRow)
            Me.Rows.Add(row)
        End Sub
        
        Public Function NewCMSPickingSlipRow() As CMSPickingSlipRow
            Return CType(Me.NewRow,CMSPickingSlipRow)
        End Function
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CMSPickingSlipDataTable()
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CMSPickingSlipRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CMSPickingSlipRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class CMSPickingSlipRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
