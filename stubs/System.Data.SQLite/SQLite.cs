// Facade for System.Data.SQLite: the members the library calls, handed on to Mono.Data.Sqlite
// from Debian's Mono (the NuGet package's native SQLite.Interop does not load under Mono on Linux).
using System;
using Mono.Data.Sqlite;

namespace System.Data.SQLite
{
    public sealed class SQLiteConnection : IDisposable
    {
        internal readonly SqliteConnection Inner;

        public SQLiteConnection(string connectionString)
        {
            // Mono's provider has no "Read Only" key; the library only reads.
            Inner = new SqliteConnection(connectionString.Replace("Read Only=True;", ""));
        }

        public void Open() { Inner.Open(); }
        public void Close() { Inner.Close(); }
        public void Dispose() { Inner.Dispose(); }
    }

    public sealed class SQLiteCommand : IDisposable
    {
        readonly SqliteCommand inner;

        public SQLiteCommand(string commandText, SQLiteConnection connection)
        {
            inner = new SqliteCommand(commandText, connection.Inner);
        }

        public SQLiteDataReader ExecuteReader() { return new SQLiteDataReader(inner.ExecuteReader()); }
        public void Dispose() { inner.Dispose(); }
    }

    public sealed class SQLiteDataReader : IDisposable
    {
        readonly SqliteDataReader inner;

        internal SQLiteDataReader(SqliteDataReader inner) { this.inner = inner; }

        public bool HasRows { get { return inner.HasRows; } }
        public object this[string name] { get { return inner[name]; } }
        public object this[int i] { get { return inner[i]; } }
        public bool Read() { return inner.Read(); }
        public void Close() { inner.Close(); }
        public void Dispose() { inner.Dispose(); }
    }
}
