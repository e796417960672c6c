// Stand-in for Devart.Data.SQLite's SQLiteDataAdapter and SQLiteType. The adapter is the framework's
// DbDataAdapter working over the SQLiteCommand stand-ins; SQLiteType only carries the type the callers name.
using System.Data.Common;

namespace Devart.Data.SQLite
{
    public class SQLiteDataAdapter : DbDataAdapter
    {
    }

    /// <summary>
    /// Integer, Real, Text and Blob carry SQLite's own type codes (the adapters also cast 1, 3 and 4);
    /// the adapters' casts of 20 for their int columns are kept as given.
    /// </summary>
    public enum SQLiteType
    {
        Integer = 1,
        Real = 2,
        Text = 3,
        Blob = 4,
        Numeric,
        NVarChar,
        Variant
    }
}
