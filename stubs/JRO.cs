// Stand-in for JRO.JetEngine (Jet Replication Objects, COM), which compacts Access files.
// It compacts the SQLite file named in the source connection string into the target file (VACUUM INTO).
using System.Runtime.InteropServices;
using Mono.Data.Sqlite;

namespace JRO
{
    public class JetEngine
    {
        // Like JRO, it fails (with a COMException) when the target file exists.
        public void CompactDatabase(string SourceConnection, string Destconnection)
        {
            try
            {
                using (var source = OleDb.OleDbConnection.Connect(SourceConnection))
                {
                    source.Open();
                    var vacuum = new SqliteCommand("VACUUM INTO ?", source);
                    vacuum.Parameters.Add(new SqliteParameter { Value = OleDb.OleDbConnection.FileOf(Destconnection) });
                    vacuum.ExecuteNonQuery();
                }
            }
            catch (SqliteException e)
            {
                throw new COMException(e.Message);
            }
        }
    }
}
