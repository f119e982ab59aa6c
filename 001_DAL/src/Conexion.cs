/*
 * Supplies the database connection string, read from the configuration entry named "Phil" on first
 * use and then cached for the data-access classes.
 */
using System.Configuration;

namespace DAL
{
    public class Conexion
    {
        private static string _connectionString;

        public Conexion()
        {
        }

        public static string ConnectionString
        {
            get
            {
                // The static field caches the value, so the configuration lookup happens at most
                // once unless it throws.
                if (_connectionString == null)
                    _connectionString = ConfigurationManager.ConnectionStrings["Phil"].ConnectionString;
                return _connectionString;
            }
        }
    }
}
