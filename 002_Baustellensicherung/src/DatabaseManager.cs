/*
 * Finds, creates and fills a machine-wide folder for the program's SQLite database files, and
 * reads each file's schema version. Every path starts from GetDatabaseDirectory, which joins the
 * common application data folder with a configured subfolder. Callers can check for the folder,
 * create it, then copy the database files shipped in the program's base directory into it before
 * opening connections. Existence checks and copying take file names from settings, while
 * connection strings use fixed file names.
 */
using System;
using System.IO;
using System.Linq;
using System.Security.AccessControl;
using System.Security.Principal;
using Baustellensicherung.BaustellensicherungDataSetTableAdapters;
using Baustellensicherung.Properties;
using Devart.Data.SQLite;

namespace Baustellensicherung
{
public static class DatabaseManager
	{
		internal static bool DatabaseDirectoryExists()
		{
			return Directory.Exists(GetDatabaseDirectory());
		}

		/// <summary>
		/// Returns false and puts the exception message in errorMsg on any failure, including when
		/// the folder was created but its rights could not be set. Where the platform has no access
		/// control lists (Mono), the folder keeps the rights it was created with.
		/// </summary>
		internal static bool CreateDatabaseDirectory(ref string errorMsg)
		{
			string path = GetDatabaseDirectory();
			try
			{
				// Create directory
				Directory.CreateDirectory(path);

				// Set rights
				DirectoryInfo dInfo = new DirectoryInfo(path);
				DirectorySecurity dSecurity = dInfo.GetAccessControl();
				// The world SID with Modify rights, inherited by files and subfolders, lets any
				// user account write the database files copied in later, not only the account that
				// created the folder.
				SecurityIdentifier sid = new SecurityIdentifier(WellKnownSidType.WorldSid, null);
				dSecurity.AddAccessRule(new FileSystemAccessRule(sid,
					FileSystemRights.Modify,
					InheritanceFlags.ObjectInherit | InheritanceFlags.ContainerInherit,
					PropagationFlags.None,
					AccessControlType.Allow));
				dInfo.SetAccessControl(dSecurity); 
			}
			catch (PlatformNotSupportedException)
			{
			}
			catch (Exception ex)
			{
				errorMsg = ex.Message;
				return false;
			}

			return true;
		}

		public static bool DatabaseExists(DatabaseType dbType)
		{
			var path = GetDatabaseDirectory();

			// For any other DatabaseType the path stays the directory itself, and File.Exists
			// returns false for a directory.
			switch (dbType)
			{
				case DatabaseType.ABS:
					path = Path.Combine(path, Settings.Default.ABSDatabaseName);
					break;
				case DatabaseType.PLZ:
					path = Path.Combine(path, Settings.Default.PLZDatabaseName);
					break;
				case DatabaseType.Adressen:
					path = Path.Combine(path, Settings.Default.AdressenDatabaseName);
					break;
			}

			return File.Exists(path);
		}

		/// <summary>
		/// Copies the local database to the database directory
		/// </summary>
		internal static bool CopyDatabase(DatabaseType dbType, ref string errorMsg)
		{
			string pathDatabase = GetDatabaseDirectory();
			string pathLocal = AppDomain.CurrentDomain.BaseDirectory;

			switch (dbType)
			{
				case DatabaseType.ABS:
					pathLocal = Path.Combine(pathLocal, Settings.Default.ABSDatabaseName);
					pathDatabase = Path.Combine(pathDatabase, Settings.Default.ABSDatabaseName);
					break;
				case DatabaseType.PLZ:
					pathLocal = Path.Combine(pathLocal, Settings.Default.PLZDatabaseName);
					pathDatabase = Path.Combine(pathDatabase, Settings.Default.PLZDatabaseName);
					break;
				case DatabaseType.Adressen:
					pathLocal = Path.Combine(pathLocal, Settings.Default.AdressenDatabaseName);
					pathDatabase = Path.Combine(pathDatabase, Settings.Default.AdressenDatabaseName);
					break;
			}

			try
			{
				// Passing true overwrites an existing database in the shared folder with the
				// bundled copy, replacing any data stored there.
				File.Copy(pathLocal, pathDatabase, true);
			}
			catch (Exception ex)
			{
				errorMsg = ex.Message;
				return false;
			}

			return true;
		}

		internal static string GetDatabaseDirectory()
		{
			return Path.Combine(
				Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
				Settings.Default.DatabaseDirectory);
		}

		internal static string GetDatabaseConnectionString(DatabaseType dbType)
		{
			var dbDir = GetDatabaseDirectory();
			// The path is quoted so spaces in the folder name stay inside the Data Source value;
			// foreign key constraints are switched on for every connection.
			string connectionStringTemplate
				= "Data Source=\"{0}\";Synchronous=Off;Foreign Key Constraints=On";

			switch (dbType)
			{
				case DatabaseType.ABS:
					return string.Format(connectionStringTemplate, Path.Combine(dbDir, "Baustellensicherung.db"));
				case DatabaseType.PLZ:
					return string.Format(connectionStringTemplate, Path.Combine(dbDir, "PLZ.db"));
				case DatabaseType.Adressen:
					return string.Format(connectionStringTemplate, Path.Combine(dbDir, "Adressen.db"));
			}

			// Null is returned for any type not handled above.
			return null;
		}


		internal static int GetDatabaseVersion(DatabaseType dbType)
		{
			var connection_string = GetDatabaseConnectionString(dbType);

			// The value -1 stays for Adressen and any other type without an Info table read below.
			int db_version = -1;

			switch (dbType)
			{
				case DatabaseType.ABS:
					var ad_info = new InfoTableAdapter();
					ad_info.Connection = new SQLiteConnection(connection_string);
					var dt_info = ad_info.GetData();
					// Single throws unless the Info table holds exactly one row; unlike the create
					// and copy methods, this method catches no exceptions, so failures reach the
					// caller.
					var info_abs = dt_info.Single();
					db_version = info_abs.DatabaseVersion;
					break;
				case DatabaseType.PLZ:
					var ad_info_plz = new PLZDataSetTableAdapters.InfoTableAdapter();
					ad_info_plz.Connection = new SQLiteConnection(connection_string);
					var dt_info_plz = ad_info_plz.GetData();
					var info_plz = dt_info_plz.Single();
					db_version = info_plz.DatabaseVersion;
					break;
				default: break;
			}

			return db_version;
		}

	}
}
