// Stand-in for PHP's mysqli extension (Peachpie.Library.MySql.MySqli): the connection with query, execute_query and
// real_escape_string, and the result with num_rows and fetch_assoc. It hands the work on to MySqlConnector.
// The host the code names is replaced by the TAXDB_HOST environment variable when that is set.
using System;
using System.Collections.Generic;
using System.Globalization;
using MySqlConnector;
using Pchp.Core;

namespace Peachpie.Library.MySql.MySqli
{
    public class mysqli
    {
        readonly MySqlConnection connection;

        public mysqli(Context ctx, string host, string username, string passwd, string dbname, long port, string socket, long flags)
        {
            var builder = new MySqlConnectionStringBuilder
            {
                Server = Environment.GetEnvironmentVariable("TAXDB_HOST") ?? host,
                UserID = username,
                Password = passwd,
                Database = dbname,
                Port = port > 0 ? (uint)port : 3306,
            };
            connection = new MySqlConnection(builder.ConnectionString);
            connection.Open();
        }

        public PhpValue query(string query) => Run(new MySqlCommand(query, connection));

        // PHP 8.2's execute_query: the statement with its ? placeholders bound, in order, to the values as strings.
        public PhpValue execute_query(string query, PhpArray @params)
        {
            var command = new MySqlCommand(query, connection);
            foreach (var entry in @params) command.Parameters.Add(new MySqlParameter { Value = entry.Value.IsNull ? DBNull.Value : entry.Value.ToString() });
            return Run(command);
        }

        // The first result set is read whole (as mysqli's buffered query does); a statement without rows gives true.
        PhpValue Run(MySqlCommand command)
        {
            using var _ = command;
            using var reader = command.ExecuteReader();
            if (reader.FieldCount == 0) return PhpValue.True;
            var rows = new List<PhpArray>();
            while (reader.Read())
            {
                var row = new PhpArray(reader.FieldCount);
                for (int i = 0; i < reader.FieldCount; i++)
                {
                    row.SetItemValue(new IntStringKey(reader.GetName(i)), reader.IsDBNull(i) ? PhpValue.Null : (PhpValue)Text(reader, i));
                }
                rows.Add(row);
            }
            return PhpValue.FromClass(new mysqli_result(rows));
        }

        // mysqli hands every column over as text, the way the server writes it (taxdatabase holds text and numbers).
        static string Text(MySqlDataReader reader, int i) => reader.GetValue(i) switch
        {
            IFormattable f => f.ToString(null, CultureInfo.InvariantCulture),
            var v => v.ToString(),
        };

        public string real_escape_string(string escapestr) => MySqlHelper.EscapeString(escapestr);
    }

    public class mysqli_result
    {
        readonly List<PhpArray> rows;
        int next;

        internal mysqli_result(List<PhpArray> rows) => this.rows = rows;

        public long num_rows => rows.Count;

        public PhpValue fetch_assoc() => next < rows.Count ? (PhpValue)rows[next++] : PhpValue.Null;
    }
}
