/*
 * Console entry point: runs the full database versioning against the connection string given as
 * the first argument, and returns 0 on success or -1 otherwise.
 */
namespace NCM.Database
{
    using System.Reflection;

    using log4net;

    internal class Program
    {
        #region Fields (1)

        public static ILog _logger = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType); 

        #endregion Fields

        #region Methods (1)

        // Private Methods (1) 

        private static int Main(string[] args)
        {
            bool success = false;
            // Only args[0] is used and any further arguments are ignored. With no arguments, usage
            // is logged and the exit code is -1.
            if (args.Length > 0)
            {
                using (Versioning version = new Versioning())
                {
                    version.ConnectionString = args[0];
                    success = version.Version_Database();
                }
            }
            else
            {
                _logger.Info("SQL connection string was not supplied. Usage example: ncm.database.exe server=(local);trusted_connection=true;database=ncm;");
            }
            return (success ? 0 : -1);
        }

        #endregion Methods

    }
}
