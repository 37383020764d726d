// Stand-in for alphaFrameWork.datalayer, the data layer of the framework the program was written on
// (not in this repository). It reads and writes SQL Server's stand-in, MariaDB, through MySqlConnector,
// with the connection string "congress" of the running program's .config. The given T-SQL is sent as
// it is but for one mapping: the two-argument ISNULL( becomes IFNULL(.
namespace alphaFrameWork
{
    using System.Configuration;
    using System.Data;
    using System.Text.RegularExpressions;
    using MySqlConnector;

    public class datalayer
    {
        public string dateMark { get { return "'"; } }

        /// <summary>The two trailing strings are always "" in the callers.</summary>
        public DataTable ReadDataTable(string sql, string arg2, string arg3)
        {
            return ReadTable(Regex.Replace(sql, @"\bISNULL\(", "IFNULL(", RegexOptions.IgnoreCase));
        }

        /// <summary>Runs a SELECT whose values are the parameters @p0, @p1, ... in order.</summary>
        public DataTable ReadTable(string sql, params object[] values)
        {
            DataTable dt = new DataTable();
            using (MySqlConnection con = Open())
            using (MySqlDataAdapter da = new MySqlDataAdapter(Command(con, sql, values)))
                da.Fill(dt);
            foreach (DataColumn c in dt.Columns)
            {
                c.ReadOnly = false;
                c.AllowDBNull = true;
            }
            return dt;
        }

        /// <summary>Runs a statement whose values are the parameters @p0, @p1, ...; returns the rows it touched.</summary>
        public int Execute(string sql, params object[] values)
        {
            using (MySqlConnection con = Open())
                return Command(con, sql, values).ExecuteNonQuery();
        }

        private static MySqlConnection Open()
        {
            MySqlConnection con = new MySqlConnection(ConfigurationManager.ConnectionStrings["congress"].ConnectionString);
            con.Open();
            return con;
        }

        private static MySqlCommand Command(MySqlConnection con, string sql, object[] values)
        {
            MySqlCommand cmd = new MySqlCommand(sql, con);
            for (int i = 0; i < values.Length; i++)
                cmd.Parameters.AddWithValue("@p" + i, values[i] ?? System.DBNull.Value);
            return cmd;
        }
    }
}
