using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Baustellensicherung.Properties;
using Devart.Data.SQLite;
using Xunit;

// The data tests point the shared Settings.Default at folders of their own, so no two tests may run
// at the same time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Baustellensicherung.Tests
{
    /// <summary>
    /// A data folder of its own for each test: DatabaseDirectory as an absolute path stands on its
    /// own in DatabaseManager.GetDatabaseDirectory. Copy puts the databases built next to the
    /// program into it, as the first start does.
    /// </summary>
    public class DataFolder : IDisposable
    {
        internal static readonly DatabaseType[] All = { DatabaseType.ABS, DatabaseType.PLZ, DatabaseType.Adressen };

        // The tests and the window write into the settings (data folder, window size, map, recent files):
        // they are put back.
        private readonly Dictionary<string, object> savedSettings = Settings.Default.Properties.Cast<SettingsProperty>()
            .ToDictionary(p => p.Name, p => Settings.Default[p.Name]);

        internal readonly string Path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "abs-data-" + Guid.NewGuid().ToString("N"));

        public DataFolder()
        {
            Settings.Default.DatabaseDirectory = Path;
            // Mono's file dialog opens in the last folder it remembers, else on the Desktop, and stops at
            // an error box when that folder doesn't exist, as the earlier tests' data folders don't.
            File.Delete(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "mwf_config"));
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory));
        }

        internal void Copy()
        {
            Directory.CreateDirectory(Path);
            string error = "";
            foreach (DatabaseType db in All)
            {
                Assert.True(DatabaseManager.CopyDatabase(db, ref error), error);
            }
        }

        internal static SQLiteConnection Connect(DatabaseType db)
        {
            return new SQLiteConnection(DatabaseManager.GetDatabaseConnectionString(db));
        }

        internal static int Execute(DatabaseType db, string sql, object value)
        {
            using (SQLiteConnection connection = Connect(db))
            {
                connection.Open();
                SQLiteCommand command = new SQLiteCommand { Connection = connection, CommandText = sql };
                command.Parameters.Add(new SQLiteParameter { ParameterName = "value", Value = value });
                return command.ExecuteNonQuery();
            }
        }

        internal static T Field<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
        }

        internal static IEnumerable<Control> Descendants(Control control)
        {
            return control.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(Descendants(c)));
        }

        public void Dispose()
        {
            foreach (KeyValuePair<string, object> setting in savedSettings)
            {
                Settings.Default[setting.Key] = setting.Value;
            }
            Settings.Default.Save();
            if (Directory.Exists(Path))
            {
                Directory.Delete(Path, true);
            }
        }
    }

    /// <summary>
    /// What Program.Main does with the data folder once the licence check has passed.
    /// </summary>
    public class DataStartTests : DataFolder
    {
        [Fact]
        public void FirstStartCreatesTheDataFolderAndCopiesTheThreeDatabases()
        {
            string error = "";
            Assert.False(DatabaseManager.DatabaseDirectoryExists());

            Assert.True(DatabaseManager.CreateDatabaseDirectory(ref error), error);
            foreach (DatabaseType db in All)
            {
                Assert.True(DatabaseManager.CopyDatabase(db, ref error), error);
            }

            Assert.True(DatabaseManager.DatabaseDirectoryExists());
            foreach (DatabaseType db in All)
            {
                Assert.True(DatabaseManager.DatabaseExists(db), db.ToString());
            }
        }

        [Fact]
        public void AnAbsDatabaseOfAnotherVersionIsCopiedAnew()
        {
            Copy();
            Execute(DatabaseType.ABS, "UPDATE Info SET DatabaseVersion = :value", 2);
            string error = "";

            // Program.Main copies the ABS database anew when its version is not 3.
            Assert.NotEqual(3, DatabaseManager.GetDatabaseVersion(DatabaseType.ABS));
            Assert.True(DatabaseManager.CopyDatabase(DatabaseType.ABS, ref error), error);

            Assert.Equal(3, DatabaseManager.GetDatabaseVersion(DatabaseType.ABS));
        }

        [Fact]
        public void APlzDatabaseWhoseVersionDiffersFromTheSettingIsCopiedAnew()
        {
            Copy();
            Execute(DatabaseType.PLZ, "UPDATE Info SET DatabaseVersion = :value", Settings.Default.PLZDatabaseVersion - 1);
            string error = "";

            Assert.NotEqual(Settings.Default.PLZDatabaseVersion, DatabaseManager.GetDatabaseVersion(DatabaseType.PLZ));
            Assert.True(DatabaseManager.CopyDatabase(DatabaseType.PLZ, ref error), error);

            Assert.Equal(Settings.Default.PLZDatabaseVersion, DatabaseManager.GetDatabaseVersion(DatabaseType.PLZ));
        }

        [Fact]
        public void GetDatabaseVersionReadsTheInfoRow()
        {
            Copy();
            Execute(DatabaseType.ABS, "UPDATE Info SET DatabaseVersion = :value", 7);
            Execute(DatabaseType.PLZ, "UPDATE Info SET DatabaseVersion = :value", 8);

            Assert.Equal(7, DatabaseManager.GetDatabaseVersion(DatabaseType.ABS));
            Assert.Equal(8, DatabaseManager.GetDatabaseVersion(DatabaseType.PLZ));
            // The address database has no version.
            Assert.Equal(-1, DatabaseManager.GetDatabaseVersion(DatabaseType.Adressen));
        }
    }
}
