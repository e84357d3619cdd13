/*
 * Runs embedded SQL scripts against SQL Server to build and update a database. Each script method
 * looks up a resource by a key derived from its argument, splits the text into batches at GO
 * lines, and hands the batches to one of two executors. The per-statement runner is used against
 * master for database creation. The single-transaction runner is used against the target database
 * for everything else. The target connection string lives in a static field shared by every
 * instance, so it must be assigned before Create_Database, the Version_ methods or Maintenance
 * run. Those script methods catch and log any exception and report it as a false return.
 */
namespace NCM.Database
{
    using System.Data.Common;
    using System.Data.SqlClient;
    using System.Linq;
    using System.Reflection;

    using log4net;

    using NCM.Database.Properties;

    internal class Common:System.IDisposable
    {
        #region Fields (2)

        /// <summary>
        /// Public and static so that derived classes such as Versioning log through this same
        /// logger, which is named after Common.
        /// </summary>
        public static ILog _logger = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Backing store for _ConnectionString. Because it is static, one value serves every
        /// instance, and each script method reads it when it builds its connection.
        /// </summary>
        private static string _connectionString; 

        #endregion Fields


        #region Events (0)

        // No events


        #endregion Events

        #region Properties (1)

        public static string _ConnectionString
        {
            get { return _connectionString; }
            set { _connectionString = value; }
        } 

        #endregion Properties

        #region Methods (11)

        // Public Methods (8) 

        public bool Create_Database(string scriptName)
        {
            // Connects to master rather than to the target database, so this works whether or not
            // the target exists. The resource key is scriptName exactly as given, with no dot
            // replacement. Batches run through ExecuteSQL, so a failing batch is logged and the
            // remaining batches still run.
            try
            {
                string databaseName = GetDatabaseName();
                SqlConnection connection = new SqlConnection(GetMasterConnectionString(_ConnectionString));

                _logger.InfoFormat("Creating Database {0}", databaseName);

                // Example: with database=ncm in the stored string, every "<DatabaseName>" token in
                // the script becomes "ncm". If no resource has this key, GetObject returns null,
                // ToString throws, and the catch below turns that into a logged false.
                string[] queries = SplitBatches(Resources.ResourceManager.GetObject(scriptName).ToString().Replace("<DatabaseName>", databaseName));
                return ExecuteSQL(connection, queries);
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                return false;
            }

        }

        /// <summary>
        /// Example: "dbo.DIFS.Commands.Table" loads resource key "dbo_DIFS_Commands_Table" and is
        /// logged as "Versioning Table: DIFS.Commands". All batches of one table share one
        /// transaction, so a failing batch undoes the table's earlier batches.
        /// </summary>
        public bool Version_Table(string tableName)
        {
            try
            {
                _logger.InfoFormat("Versioning Table: {0}", tableName.Replace("dbo.", "").Replace(".Table", ""));
                SqlConnection connection = new SqlConnection(_ConnectionString);
                string[] queries = SplitBatches(Resources.ResourceManager.GetObject(tableName.Replace(".", "_")).ToString());
                return ExecuteSQLTransaction(connection, queries);
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                return false;
            }

        }

        /// <summary>
        /// Uses the same key and transaction scheme as Version_Table. For example,
        /// "dbo.GetCellType.UserDefinedFunction" loads key "dbo_GetCellType_UserDefinedFunction"
        /// and is logged as "GetCellType".
        /// </summary>
        public bool Version_UserDefinedFunction(string functionName)
        {
            try
            {
                _logger.InfoFormat("Versioning Function: {0}", functionName.Replace("dbo.", "").Replace(".UserDefinedFunction", ""));
                SqlConnection connection = new SqlConnection(_ConnectionString);
                string[] queries = SplitBatches(Resources.ResourceManager.GetObject(functionName.Replace(".", "_")).ToString());
                return ExecuteSQLTransaction(connection, queries);
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                return false;
            }

        }

        /// <summary>
        /// Uses the same scheme. For example, "dbo.GetConcepts.StoredProcedure" loads key
        /// "dbo_GetConcepts_StoredProcedure" and is logged as "GetConcepts".
        /// </summary>
        public bool Version_StoredProcedure(string procedureName)
        {
            try
            {
                _logger.InfoFormat("Versioning Stored Procedure: {0}", procedureName.Replace("dbo.", "").Replace(".StoredProcedure",""));
                SqlConnection connection = new SqlConnection(_ConnectionString);
                string[] queries = SplitBatches(Resources.ResourceManager.GetObject(procedureName.Replace(".", "_")).ToString());
                return ExecuteSQLTransaction(connection, queries);
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                return false;
            }

        }

        public bool Maintenance(string scriptName)
        {
            try
            {
                // The regex puts a space before each capital letter that follows a word character,
                // so "MaintenanceForCoupons" is logged as "Running Maintenance For Coupons". Only
                // the log text changes; the resource key still uses scriptName with dots turned
                // into underscores.
                _logger.InfoFormat("Running {0}", System.Text.RegularExpressions.Regex.Replace(scriptName, "(\\B[A-Z])", " $1"));
                SqlConnection connection = new SqlConnection(_ConnectionString);
                string[] queries = SplitBatches(Resources.ResourceManager.GetObject(scriptName.Replace(".", "_")).ToString());
                return ExecuteSQLTransaction(connection, queries);
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                return false;
            }
        }

        /// <summary>
        /// Runs every batch on one connection inside one transaction. The first failing batch rolls
        /// back all earlier batches of this call, is logged, and ends the loop. Commit runs only
        /// when every batch succeeded, and an empty array commits an empty transaction and returns
        /// true. Exceptions from Open are not caught here and go to the caller.
        /// </summary>
        public bool ExecuteSQLTransaction(SqlConnection sqlConnection, string[] querys)
        {
            bool success = true;

            sqlConnection.Open();
            using (SqlTransaction sqlTransaction = sqlConnection.BeginTransaction())
            {
                foreach (string query in querys)
                    try
                    {
                        using (SqlCommand command = new SqlCommand(query, sqlConnection, sqlTransaction))
                        {
                            // 65534 seconds is about 18.2 hours, far above the 30-second default,
                            // so long scripts are not cut off.
                            command.CommandTimeout = 65534;
                            command.ExecuteNonQuery();
                        }
                    }
                    catch (System.Exception ex)
                    {
                        // The rollback ends the transaction, and the cleared flag then keeps the
                        // Commit below from running.
                        sqlTransaction.Rollback();
                        _logger.Error(ex);
                        success = false;
                        break;
                    }
                if (success)
                    sqlTransaction.Commit();
            }
            sqlConnection.Close();
            return success;
        }

        /// <summary>
        /// Runs each batch outside any transaction. A failure is logged and the loop moves on, so
        /// later batches still run and only the return value reports that something failed.
        /// </summary>
        public bool ExecuteSQL(SqlConnection sqlConnection, string[] querys)
        {
            bool success = true;

            sqlConnection.Open();
            foreach (string query in querys)
                try
                {
                    using (SqlCommand command = new SqlCommand(query, sqlConnection))
                    {
                        command.CommandTimeout = 65534;
                        command.ExecuteNonQuery();
                    }
                }
                catch (System.Exception ex)
                {
                    _logger.Error(ex);
                    success = false;
                }

            sqlConnection.Close();
            return success;
        }

        /// <summary>
        /// Tests reachability by opening a connection to master built from the given string. A
        /// reachable server whose target database does not exist yet still passes. Any failure,
        /// including a string that cannot be parsed, is logged and returns false.
        /// </summary>
        public bool ValidateConnectionString(string connectionString)
        {
            bool success = true;
            try
            {
                using (SqlConnection connection = new SqlConnection(GetMasterConnectionString(connectionString)))
                {
                    connection.Open();
                }
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
                success = false;
            }
            return success;
        }

        // Private Methods (3) 

        private string GetMasterConnectionString(string connectionString)
        {
            // Stays empty when parsing fails, so the caller gets a connection that fails to open
            // instead of an exception from here.
            string databaseConnectionstring = string.Empty;

            try
            {
                DbConnectionStringBuilder builder = new DbConnectionStringBuilder();
                builder.ConnectionString = connectionString;
                // Both key spellings are checked. A string with neither key comes back with the
                // same settings and connects to the server's default database. Example:
                // "server=(local);database=ncm" ends up with database=master.
                if (builder.ContainsKey("database"))
                {
                    builder.Remove("database");
                    builder.Add("database", "master");
                }
                if (builder.ContainsKey("Initial Catalog"))
                {
                    builder.Remove("Initial Catalog");
                    builder.Add("Initial Catalog", "master");
                }
                databaseConnectionstring = builder.ToString();
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
            }
            return databaseConnectionstring;
        }

        private string GetDatabaseName()
        {
            string databaseName = string.Empty;

            try
            {
                object oDatabaseName = null;

                DbConnectionStringBuilder builder = new DbConnectionStringBuilder();
                // When both keys are present, "Initial Catalog" wins because it is read second.
                // With neither key, oDatabaseName stays null, ToString throws, and the catch
                // leaves the result empty.
                builder.ConnectionString = _ConnectionString;
                if (builder.ContainsKey("database"))
                {
                    builder.TryGetValue("database", out oDatabaseName);
                }
                if (builder.ContainsKey("Initial Catalog"))
                {
                    builder.TryGetValue("Initial Catalog", out oDatabaseName);
                }
                databaseName = oDatabaseName.ToString();
            }
            catch (System.Exception ex)
            {
                _logger.Error(ex);
            }

            return databaseName;
        }

        private static string[] SplitBatches(string script)
        {
            // GO is a batch separator for client tools, not T-SQL, so the script is cut at lines
            // holding only GO (case-sensitive) plus whitespace, and pieces that are blank are
            // dropped. Example: "A\nGO\nB\nGO\n" yields two batches, one holding A and one holding
            // B.
            return System.Text.RegularExpressions.Regex.Split(script, @"^\s*GO\s*$", System.Text.RegularExpressions.RegexOptions.Multiline)
                .Where(q => q.Trim().Length > 0).ToArray();
        }
        #endregion Methods

        /// <summary>
        /// Releases nothing, because no instance field holds a resource.
        /// </summary>
        public void Dispose()
        {}
 }
}
