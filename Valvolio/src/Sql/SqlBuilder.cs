/*
 * Builds a select statement over one table with bracket-quoted names; AddColumns stores the
 * columns and returns Query, which rebuilds the text from TableName and ColumnNames on each read.
 */
using System.Text;

namespace Valvolio.Sql
{
    public class SqlBuilder
    {
        public SqlBuilder()
        { }

        public SqlBuilder(string tableName)
        {
            this.TableName = tableName;
        }

        public string Query
        {
            get
            {
                StringBuilder sql = new StringBuilder("select ");
                
                // isFirst puts the comma separator only between columns, so columns a and b give
                // "select [a], [b]".
                bool isFirst = true;
                foreach (string column in ColumnNames)
                {
                    if (!isFirst)
                    {
                        sql.Append(", ");
                    }
                    isFirst = false;

                    sql.Append( QuoteName( column ) );
                }

                sql.Append( " from " );
                sql.Append( QuoteName( this.TableName ) );
                sql.Append( ";" );

                return sql.ToString();
            }
        }

        public string[] ColumnNames
        {
            get;
            private set;
        }

        public string TableName
        {
            get;
            private set;
        }

        public string AddColumns( params string[] columnNames )
        {
            // Replaces any earlier column list rather than appending to it.
            ColumnNames = columnNames;

            return Query;
        }

        /// <summary>
        /// Doubling each closing bracket keeps it inside the quoted name, so a]b becomes [a]]b];
        /// null becomes [].
        /// </summary>
        private static string QuoteName( string name )
        {
            return "[" + ( name == null ? string.Empty : name.Replace( "]", "]]" ) ) + "]";
        }
    }
}
