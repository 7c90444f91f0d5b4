// Stand-in for System.Data.SQLite (its native part does not load under Mono on Linux):
// the members PadDesigner calls, handing on to Mono's own Mono.Data.Sqlite on the system's libsqlite3.
using System.IO;
using Mono.Data.Sqlite;

namespace System.Data.SQLite
{
    /// <summary>
    /// Derives only from IDisposable in this stub, so it cannot be passed where a DbConnection or
    /// IDbConnection is expected, unlike the System.Data.SQLite class, which derives from
    /// DbConnection.
    /// </summary>
    public class SQLiteConnection : IDisposable
    {
        internal readonly SqliteConnection Inner;

        public SQLiteConnection(string connectionString)
        {
            // The program builds Windows paths ("...\Databases\x.db"); the file lives at the same path here.
            if (Path.DirectorySeparatorChar == '/')
                connectionString = connectionString.Replace('\\', '/');
            Inner = new SqliteConnection(connectionString);
        }

        public void Open() { Inner.Open(); }
        public void Close() { Inner.Close(); }
        public void Dispose() { Inner.Dispose(); }
    }

    public class SQLiteCommand : IDisposable
    {
        private readonly SqliteCommand inner = new SqliteCommand();
        private SQLiteConnection connection;

        public SQLiteCommand() { }

        public SQLiteCommand(string commandText, SQLiteConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public SQLiteConnection Connection
        {
            get { return connection; }
            set { connection = value; inner.Connection = value == null ? null : value.Inner; }
        }

        public string CommandText
        {
            get { return inner.CommandText; }
            set { inner.CommandText = value; }
        }

        public SQLiteParameterCollection Parameters { get { return new SQLiteParameterCollection(inner.Parameters); } }

        public SQLiteDataReader ExecuteReader() { return new SQLiteDataReader(inner.ExecuteReader()); }
        public void Dispose() { inner.Dispose(); }
    }

    public class SQLiteParameterCollection
    {
        private readonly SqliteParameterCollection inner;

        internal SQLiteParameterCollection(SqliteParameterCollection parameters) { inner = parameters; }

        public void AddWithValue(string parameterName, object value) { inner.AddWithValue(parameterName, value); }
        public void Clear() { inner.Clear(); }
    }

    public class SQLiteDataReader : IDisposable
    {
        private readonly SqliteDataReader inner;

        internal SQLiteDataReader(SqliteDataReader reader) { inner = reader; }

        public bool Read() { return inner.Read(); }
        public string GetString(int i) { return inner.GetString(i); }
        public object GetValue(int i) { return inner.GetValue(i); }
        public void Close() { inner.Close(); }
        public void Dispose() { inner.Dispose(); }
    }
}
