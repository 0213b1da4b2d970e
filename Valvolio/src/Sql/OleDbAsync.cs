/*
 * Runs an OleDb SELECT on a BackgroundWorker and keeps the filled DataTable in Result. The
 * constructor stores the command text and connection, and StartFill creates and starts a worker.
 * FillDoWork fills a new table, reports 100 percent, and then publishes the table. The worker's
 * progress and completion callbacks are forwarded as FillProgressChanged and FillCompleted, with
 * this object as sender. Result is null until a fill succeeds.
 */
using System;
using System.Data.OleDb;
using System.Data;
using System.ComponentModel;

namespace Valvolio.Sql
{
    public class OleDbAsync
    {
        public event EventHandler<AsyncCompletedEventArgs> FillCompleted;
        public event ProgressChangedEventHandler FillProgressChanged;

		/// <summary>
		/// StartFill replaces this instance, so only the worker created there has handlers and is
		/// run.
		/// </summary>
		BackgroundWorker fillWorker = new BackgroundWorker();

		public OleDbAsync(String SqlCommandText, OleDbConnection Connection)
        {
            this.SqlCommandText = SqlCommandText;
            this.Connection = Connection;
        }

		OleDbConnection connection;

        /// <summary>
        /// Connection to the database.
        /// </summary>
        public OleDbConnection Connection
		{
			get
			{
				return connection;
			}
			set { connection = value; }
		}

		string sqlCommandText;

        /// <summary>
        /// SELECT  command to be performed.
        /// </summary>
		public String SqlCommandText
		{
			get
			{
				return sqlCommandText;
			}
			set { sqlCommandText = value; }
		}

		DataTable resultTable;

        /// <summary>
        /// Returns the result of the SQL command
        /// </summary>
        public DataTable Result
        {
            get
            {
                return resultTable;
            }
        }

        /// <summary>
        /// Start a fill operation.
        /// </summary>
        public void StartFill()
        {
            // Each call builds and wires its own worker, so handlers never pile up on one
            // instance.
            fillWorker = new BackgroundWorker();
            fillWorker.DoWork += new DoWorkEventHandler(FillDoWork);
            fillWorker.ProgressChanged += new ProgressChangedEventHandler(OnFillProgressChanged);
            fillWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(OnFillCompleted);
            fillWorker.WorkerReportsProgress = true;

            fillWorker.RunWorkerAsync();
        }

        private void FillDoWork(object sender, DoWorkEventArgs e)
        {
            OleDbDataAdapter adapter;
            DataTable result = new DataTable();

            System.Diagnostics.Debug.WriteLine("Do work!");
            try
            {
                adapter = new OleDbDataAdapter(SqlCommandText, Connection);
                adapter.Fill(result);
                // Progress is reported before resultTable is assigned, so a FillProgressChanged
                // handler may still read the previous Result. FillCompleted follows the return of
                // DoWork, when Result is already set.
                fillWorker.ReportProgress(100);
                resultTable = result;
            }
            catch (Exception ex)
            {
                // Exceptions are logged and rethrown, so FillCompleted reports them in Error.
                // Result then stays at its old value.
                System.Diagnostics.Debug.WriteLine(ex.Message);
                throw;
            }

            System.Diagnostics.Debug.WriteLine("Done work");
        }

        private void OnFillProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            ProgressChangedEventHandler eh = FillProgressChanged;
			System.Diagnostics.Debug.WriteLine("Progress changed");
            if (eh != null)
            {
				System.Diagnostics.Debug.WriteLine("Prg handler");
                eh(this, e);
            }
        }

        private void OnFillCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            EventHandler<AsyncCompletedEventArgs> eh = FillCompleted;
            if (eh != null)
            {
                // Error carries any exception rethrown by FillDoWork. Cancelled stays false
                // because the work never sets e.Cancel, and no user state is passed.
                eh(this, new AsyncCompletedEventArgs(e.Error, e.Cancelled, null));
            }
        }
    }
}
