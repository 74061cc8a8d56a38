Imports System.Configuration
Imports System.Data.Common
Imports System.IO
Imports System.Reflection
Imports DisableComboItemTest

' The tests share the program's database file and its connection settings, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes the program's database from its schema file, with the test's own products in place of the
''' samples, and connects the way the program does, through AppMain's SetDataSources.
''' </summary>
Friend Module TestDatabase
    ''' <param name="products">Each one: prod_pk, prod_SKU, prod_Name, prod_IsActive.</param>
    Friend Sub MakeDatabase(ByVal ParamArray products()() As Object)
        Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("DisableComboItemTest")
        File.Delete("StrataFrameSample.db")
        Using connection As DbConnection = DbProviderFactories.GetFactory(setting.ProviderName).CreateConnection()
            connection.ConnectionString = setting.ConnectionString
            connection.Open()
            Using schema As DbCommand = connection.CreateCommand()
                schema.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Products.sql")) & "DELETE FROM Products;"
                schema.ExecuteNonQuery()
            End Using
            For Each product As Object() In products
                Using insert As DbCommand = connection.CreateCommand()
                    insert.CommandText = "INSERT INTO Products VALUES (@pk, @sku, @name, NULL, 1, NULL, @active, '2009-01-01 00:00:00', 1)"
                    For Each value In {"@pk", "@sku", "@name", "@active"}.Zip(product, Function(name, given) New With {name, given})
                        Dim parameter As DbParameter = insert.CreateParameter()
                        parameter.ParameterName = value.name
                        parameter.Value = value.given
                        insert.Parameters.Add(parameter)
                    Next
                    insert.ExecuteNonQuery()
                End Using
            Next
        End Using
        GetType(AppMain).GetMethod("SetDataSources", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub
End Module
