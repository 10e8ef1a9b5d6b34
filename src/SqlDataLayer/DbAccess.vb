Namespace Cylaza.Sysatro.CAS.SqlDataLayer

    ''' <summary>
    ''' Runs queries on the database named by the connection string "CASConnection" in web.config,
    ''' through the provider that its providerName names.
    ''' </summary>
    Friend Module DbAccess

        ''' <summary>
        ''' Each call opens its own connection from the "CASConnection" setting, and the Using block
        ''' closes it even when Fill throws. Parameter names go in as given, "@" prefix included,
        ''' and each value is handed to the provider as the object the caller put in the dictionary.
        ''' </summary>
        Friend Function GetDataTable(ByVal sql As String, ByVal parameters As Dictionary(Of String, Object)) As DataTable
            Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("CASConnection")
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(setting.ProviderName)
            Using connection As DbConnection = factory.CreateConnection()
                connection.ConnectionString = setting.ConnectionString
                Dim command As DbCommand = connection.CreateCommand()
                command.CommandText = sql
                ' Every dictionary entry becomes one parameter, so an empty dictionary gives a
                ' command with no parameters.
                For Each item In parameters
                    Dim parameter As DbParameter = command.CreateParameter()
                    parameter.ParameterName = item.Key
                    parameter.Value = item.Value
                    command.Parameters.Add(parameter)
                Next
                Dim adapter As DbDataAdapter = factory.CreateDataAdapter()
                adapter.SelectCommand = command
                Dim table As New DataTable
                ' Fill opens the still-closed connection itself and closes it again, and the table
                ' takes its column names from the query's aliases.
                adapter.Fill(table)
                Return table
            End Using
        End Function

    End Module

End Namespace
