// Stand-in for PHP's PDO extension (Peachpie.Library.PDO) over SQLite: the DSN "sqlite:<file>", query, prepare,
// execute with positional "?" parameters and fetch in PDO's default mode (FETCH_BOTH: each column by name and by
// number). It hands the work on to Microsoft.Data.Sqlite. Errors are thrown, as PDO's exception mode does.
using System.Collections.Generic;
using System.IO;
using Microsoft.Data.Sqlite;
using Pchp.Core;

namespace Peachpie.Library.PDO
{
    public class PDO
    {
        readonly SqliteConnection connection;

        public PDO(Context ctx, string dsn)
        {
            if (!dsn.StartsWith("sqlite:")) throw new PDOException("could not find driver");
            string file = Path.Combine(ctx.WorkingDirectory, dsn.Substring("sqlite:".Length));
            connection = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file }.ToString());
            connection.Open();
        }

        public PDOStatement prepare(string query) => new PDOStatement(connection, query);

        public PDOStatement query(string query)
        {
            var statement = prepare(query);
            statement.execute();
            return statement;
        }
    }

    public class PDOStatement
    {
        readonly SqliteConnection connection;
        readonly string query;
        readonly Queue<PhpArray> rows = new Queue<PhpArray>();

        internal PDOStatement(SqliteConnection connection, string query)
        {
            this.connection = connection;
            this.query = query;
        }

        // The rows are read whole on execute, so later statements on the same file never wait on an open reader.
        public bool execute(PhpArray input_parameters = null)
        {
            rows.Clear();
            using var command = connection.CreateCommand();
            command.CommandText = Numbered(query);
            if (input_parameters != null)
            {
                int n = 0;
                foreach (var item in input_parameters)
                {
                    command.Parameters.AddWithValue("?" + ++n, item.Value.ToClr());
                }
            }
            using var reader = command.ExecuteReader();
            while (reader.Read())
            {
                var row = new PhpArray(reader.FieldCount * 2);
                for (int i = 0; i < reader.FieldCount; i++)
                {
                    var value = reader.IsDBNull(i) ? PhpValue.Null : PhpValue.FromClr(reader.GetValue(i));
                    row.SetItemValue(new IntStringKey(reader.GetName(i)), value);
                    row.SetItemValue(new IntStringKey(i), value);
                }
                rows.Enqueue(row);
            }
            return true;
        }

        // SQLite's "?" placeholders as "?1", "?2"..., the names Microsoft.Data.Sqlite binds by (quoted text is kept).
        static string Numbered(string sql)
        {
            var text = new System.Text.StringBuilder();
            char quote = '\0';
            int n = 0;
            foreach (char c in sql)
            {
                if (quote != '\0') { if (c == quote) quote = '\0'; }
                else if (c == '\'' || c == '"' || c == '`') quote = c;
                else if (c == '?') { text.Append('?').Append(++n); continue; }
                text.Append(c);
            }
            return text.ToString();
        }

        public PhpValue fetch() => rows.Count > 0 ? (PhpValue)rows.Dequeue() : PhpValue.False;
    }

    public class PDOException : System.Exception
    {
        public PDOException(string message) : base(message) { }
    }
}
