// The lists database is read through Mono's ADO.NET provider for SQLite (Mono.Data.Sqlite, over
// the system libsqlite3), under the type names that the engine's code uses.
global using SQLiteConnection = Mono.Data.Sqlite.SqliteConnection;
global using SQLiteCommand = Mono.Data.Sqlite.SqliteCommand;
global using SQLiteDataReader = Mono.Data.Sqlite.SqliteDataReader;
