' Stand-in for EntityDataSource, which Mono's System.Web lacks and whose Entity Framework 6 package
' no registry here serves. It holds only the members that _01-DataSource.aspx sets, and reads the
' named entity set of the named container through Entity Framework's EntityClient.
Imports System.Data.Entity.Core.EntityClient

Namespace System.Web.UI.WebControls
    Public Class EntityDataSource
        Inherits DataSourceControl

        Public Property ConnectionString As String
        Public Property DefaultContainerName As String
        Public Property EntitySetName As String

        Protected Overrides Function GetView(viewName As String) As DataSourceView
            Return New EntitySetView(Me, viewName)
        End Function

        Private Class EntitySetView
            Inherits DataSourceView

            Private ReadOnly owner As EntityDataSource

            Public Sub New(owner As EntityDataSource, viewName As String)
                MyBase.New(owner, viewName)
                Me.owner = owner
            End Sub

            ''' <summary>
            ''' Every entity of the set, as a row whose columns are the entity's properties.
            ''' </summary>
            Protected Overrides Function ExecuteSelect(arguments As DataSourceSelectArguments) As Collections.IEnumerable
                Dim entities As New Data.DataTable()
                Using connection As New EntityConnection(owner.ConnectionString)
                    connection.Open()
                    Dim command = connection.CreateCommand()
                    command.CommandText = String.Format("SELECT VALUE e FROM [{0}].[{1}] AS e", owner.DefaultContainerName, owner.EntitySetName)
                    Using reader = command.ExecuteReader(Data.CommandBehavior.SequentialAccess)
                        For i = 0 To reader.FieldCount - 1
                            entities.Columns.Add(reader.GetName(i), reader.GetFieldType(i))
                        Next
                        While reader.Read()
                            Dim values(reader.FieldCount - 1) As Object
                            reader.GetValues(values)
                            entities.Rows.Add(values)
                        End While
                    End Using
                End Using
                Return entities.DefaultView
            End Function
        End Class
    End Class
End Namespace
