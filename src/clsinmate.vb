Imports System.Data.OleDb

Partial Friend NotInheritable Class clsinmate
End Class
