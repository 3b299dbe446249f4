<%@ Application Language="C#" %>
<%@ Import Namespace="System.Data.Common" %>
<%@ Import Namespace="System.IO" %>
<script runat="server">
    // The first start makes the demo database App_Data/Northwind.db (the file of the connection
    // string WebGridDemoConnectionString) from its script App_Data/Northwind.sql.
    void Application_Start(object sender, EventArgs e)
    {
        string file = Server.MapPath("~/App_Data/Northwind.db");
        if (File.Exists(file))
            return;
        using (DbConnection connection = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection())
        {
            connection.ConnectionString = "Data Source=" + file;
            connection.Open();
            DbCommand command = connection.CreateCommand();
            command.CommandText = File.ReadAllText(Server.MapPath("~/App_Data/Northwind.sql"));
            command.ExecuteNonQuery();
        }
    }
</script>
