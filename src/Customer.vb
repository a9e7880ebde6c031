Namespace BusinessServices

    ''' <summary>
    ''' Reads the customers from PostgreSQL into a data set and writes changed rows back.
    ''' </summary>
    Public Class Customer

        Private Const m_sConnection As String = "Host=localhost;Database=winapp;Username=winapp;Password=winapp"
        Private Const m_sSelect As String = "SELECT * FROM customer ORDER BY customer_id"

        Public Function GetData() As DataSet
            Dim oDA As Npgsql.NpgsqlDataAdapter = New Npgsql.NpgsqlDataAdapter(m_sSelect, m_sConnection)
            Dim oDS As DataSet = New DataSet

            oDA.Fill(oDS, "Customer")

            Return oDS

        End Function

        ''' <summary>
        ''' Inserts, updates and deletes the rows of oDS's Customer table; throws on a database error.
        ''' </summary>
        Public Function SaveData(ByVal oDS As DataSet) As String
            Dim oDA As Npgsql.NpgsqlDataAdapter = New Npgsql.NpgsqlDataAdapter(m_sSelect, m_sConnection)
            Dim oCB As Npgsql.NpgsqlCommandBuilder = New Npgsql.NpgsqlCommandBuilder(oDA)
            Dim nRows As Integer

            nRows = oDA.Update(oDS, "Customer")

            Return nRows & " rows saved to the database."

        End Function

    End Class

End Namespace
