Imports System.Configuration
Imports System.Data.Common

' The news business object: the control reaches the news table through its tblNews member.
Public Class BO_News
    Public tblNews As New tblNews
End Class

' Reads the table tblNews through the provider that web.config names for the "News" connection.
Public Class tblNews
    Public Function GetNewsDetails(ByVal NewsID As Integer) As DataTable
        Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("News")
        Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(setting.ProviderName)
        Dim dtNews As New DataTable
        Using con As DbConnection = factory.CreateConnection()
            con.ConnectionString = setting.ConnectionString
            Dim cmd As DbCommand = con.CreateCommand()
            cmd.CommandText = "SELECT NewsDate, Heading, Detail, NewsImage FROM tblNews WHERE NewsID = @NewsID"
            Dim prmNewsID As DbParameter = cmd.CreateParameter()
            prmNewsID.ParameterName = "@NewsID"
            prmNewsID.Value = NewsID
            cmd.Parameters.Add(prmNewsID)
            con.Open()
            dtNews.Load(cmd.ExecuteReader())
        End Using
        Return dtNews
    End Function
End Class
