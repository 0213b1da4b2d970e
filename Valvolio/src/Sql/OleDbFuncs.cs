using System;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;

namespace Valvolio.Sql
{
	public class OleDbFuncs
    {
        /// <summary>
        ///  Execute a SQL SELECT command against the supplied database connection
        /// </summary>
		public static System.Data.DataTable SqlSelect(string sql, OleDbConnection conn, OleDbParameterCollection parameters)
        {
            OleDbDataAdapter da;
            System.Data.DataTable dt = null;

            da = new OleDbDataAdapter(sql, conn);

            dt = new System.Data.DataTable();

            // Parameters are added in collection order. OLE DB binds "?" placeholders by position,
            // not by name.
            if (parameters != null)
            {
                // An OleDbParameter can belong to only one collection, so copies of the given
                // parameters are added to the command.
                foreach (OleDbParameter p in parameters)
                    da.SelectCommand.Parameters.Add((OleDbParameter)((ICloneable)p).Clone());
            }

            da.Fill(dt);
            // Not in a finally block, so the adapter is not disposed if Fill throws.
            da.Dispose();

            return dt;
        }

        /// <summary>
        /// Execute a SQL SELECT command against the supplied database connection
        /// </summary>
		public static DataTable SqlSelect(string sql, OleDbConnection conn)
        {
            return OleDbFuncs.SqlSelect(sql, conn, null);
        }

        /// <summary>
        /// Execute a SQL SELECT command against the supplied database connection
        /// </summary>
		public static object SqlSelectScalar(string sql, OleDbConnection conn, OleDbParameterCollection parameters)
        {
            DataTable dt = SqlSelect(sql, conn, parameters);

            object result = null;

            // Returns null when there are no rows, and DBNull.Value when the first cell is a
            // database null.
            if (dt.Rows.Count > 0)
                result = dt.Rows[0][0];

            dt.Dispose();

            return result;
        }

        /// <summary>
        /// Execute a SQL SELECT command against the supplied database connection
        /// </summary>
		public static object SqlSelectScalar(string sql, OleDbConnection conn)
        {
            return OleDbFuncs.SqlSelectScalar(sql, conn, null);
        }
	}
}
