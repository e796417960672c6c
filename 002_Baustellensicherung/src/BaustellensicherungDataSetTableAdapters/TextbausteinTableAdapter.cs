/*
 * Reads and saves text blocks: the Textbaustein rows with ID_textbescheid, Reihenfolge, Titel,
 * Text, Editierbar and SpecialProperty. Fill runs the lazily built select command into a caller's
 * table. Update passes changed rows to the adapter, whose insert, update and delete commands
 * InitAdapter builds on the first access to Adapter. The Connection and Transaction setters push
 * one connection and one transaction into all of these commands, so TableAdapterManager can
 * include this adapter in its shared save. Rows are located by the ID_textbescheid value they were
 * loaded with, which lets an update change the key itself.
 */
namespace Baustellensicherung.BaustellensicherungDataSetTableAdapters {
    
    
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public class TextbausteinTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// Holds all three write commands once InitAdapter has run; Fill sets its select command.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteDataAdapter _adapter;
        
        private global::Devart.Data.SQLite.SQLiteConnection _connection;
        
        /// <summary>
        /// Returned unchanged by the getter. The setter copies it onto every command, building the
        /// commands first if they do not exist yet.
        /// </summary>
        private global::System.Data.Common.DbTransaction _transaction;
        
        /// <summary>
        /// One select command at index 0.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteCommand[] _commandCollection;
        
        private bool _clearBeforeFill;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public TextbausteinTableAdapter() {
            // Clearing is on by default, so repeated Fill calls replace the rows instead of adding
            // to them.
            this.ClearBeforeFill = true;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        protected internal global::Devart.Data.SQLite.SQLiteDataAdapter Adapter {
            // The first read calls InitAdapter, which reads Connection, so a default connection
            // may be created as a side effect.
            get {
                if ((this._adapter == null)) {
                    this.InitAdapter();
                }
                return this._adapter;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        internal global::Devart.Data.SQLite.SQLiteConnection Connection {
            get {
                if ((this._connection == null)) {
                    this.InitConnection();
                }
                return this._connection;
            }
            // The field is written first, so if Adapter is still unbuilt, reading it in the checks
            // below builds all three write commands already on the new connection.
            set {
                this._connection = value;
                if ((this.Adapter.InsertCommand != null)) {
                    this.Adapter.InsertCommand.Connection = value;
                }
                if ((this.Adapter.DeleteCommand != null)) {
                    this.Adapter.DeleteCommand.Connection = value;
                }
                if ((this.Adapter.UpdateCommand != null)) {
                    this.Adapter.UpdateCommand.Connection = value;
                }
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    if ((this.CommandCollection[i] != null)) {
                        this.CommandCollection[i].Connection = value;
                    }
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        internal global::System.Data.Common.DbTransaction Transaction {
            get {
                return this._transaction;
            }
            set {
                // The loop needs no null check because InitCommandCollection fills its only slot.
                // Reading Adapter may build the adapter here, so Connection should be assigned
                // first: a command and its transaction must share one connection.
                this._transaction = value;
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    this.CommandCollection[i].Transaction = this._transaction;
                }
                if ((this.Adapter.DeleteCommand != null)) {
                    this.Adapter.DeleteCommand.Transaction = this._transaction;
                }
                if ((this.Adapter.InsertCommand != null)) {
                    this.Adapter.InsertCommand.Transaction = this._transaction;
                }
                if ((this.Adapter.UpdateCommand != null)) {
                    this.Adapter.UpdateCommand.Transaction = this._transaction;
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        protected global::Devart.Data.SQLite.SQLiteCommand[] CommandCollection {
            get {
                if ((this._commandCollection == null)) {
                    this.InitCommandCollection();
                }
                return this._commandCollection;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public bool ClearBeforeFill {
            get {
                return this._clearBeforeFill;
            }
            set {
                this._clearBeforeFill = value;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitAdapter() {
            // Builds the delete, insert and update commands. Delete and update locate rows through
            // the Original key, while insert and the SET part of update bind current values.
            this._adapter = new global::Devart.Data.SQLite.SQLiteDataAdapter();
            global::Devart.Data.SQLite.SQLiteParameter parameter;
            this._adapter.DeleteCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.DeleteCommand.Connection = this.Connection;
            // Rows are found by their key alone; the inputs and plan links of a block go first
            // (TableAdapterManager), since the foreign keys refuse orphans.
            this._adapter.DeleteCommand.CommandText = @"DELETE FROM ""main"".""Textbaustein"" WHERE (""ID_textbescheid"" = :Original_ID_textbescheid)";
            this._adapter.DeleteCommand.CommandType = global::System.Data.CommandType.Text;
            // Original version: a row marked Deleted only exposes its original values, so the key
            // must come from there.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_ID_textbescheid";
            parameter.DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "ID_textbescheid";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            this._adapter.InsertCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.InsertCommand.Connection = this.Connection;
            // The key is written as given: the database takes the IDs the caller chose.
            this._adapter.InsertCommand.CommandText = @"INSERT INTO ""main"".""Textbaustein"" (""ID_textbescheid"", ""Reihenfolge"", ""Titel"", ""Text"", ""Editierbar"", ""SpecialProperty"") VALUES (:ID_textbescheid, :Reihenfolge, :Titel, :Text, :Editierbar, :SpecialProperty)";
            this._adapter.InsertCommand.CommandType = global::System.Data.CommandType.Text;
            // Insert parameters set no SourceVersion, so each one takes the row's current value.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "ID_textbescheid";
            parameter.DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "ID_textbescheid";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // Reihenfolge is bound as a 32-bit integer while the key is 64-bit; both are stored in
            // SQLite's INTEGER storage class.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Reihenfolge";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "Reihenfolge";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // Titel and Text are bound as strings to TEXT columns.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Titel";
            parameter.DbType = global::System.Data.DbType.String;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.SourceColumn = "Titel";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Text";
            parameter.DbType = global::System.Data.DbType.String;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.SourceColumn = "Text";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // SQLite has no boolean storage class, so Editierbar is sent with the Boolean DbType
            // into an integer column.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Editierbar";
            parameter.DbType = global::System.Data.DbType.Boolean;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "Editierbar";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // SpecialProperty is bound as a 32-bit integer like Reihenfolge.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "SpecialProperty";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "SpecialProperty";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // The SET list includes the key. Its new value comes from the current version and the
            // WHERE value from the original, so a row loaded with ID_textbescheid 5 and changed to
            // 7 runs SET "ID_textbescheid" = 7 ... WHERE "ID_textbescheid" = 5.
            this._adapter.UpdateCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.UpdateCommand.Connection = this.Connection;
            // Only the key is compared in the WHERE clause, so every other column is written
            // regardless of what the database holds for it at that moment.
            this._adapter.UpdateCommand.CommandText = @"UPDATE ""main"".""Textbaustein"" SET ""ID_textbescheid"" = :ID_textbescheid, ""Reihenfolge"" = :Reihenfolge, ""Titel"" = :Titel, ""Text"" = :Text, ""Editierbar"" = :Editierbar, ""SpecialProperty"" = :SpecialProperty WHERE (""ID_textbescheid"" = :Original_ID_textbescheid)";
            this._adapter.UpdateCommand.CommandType = global::System.Data.CommandType.Text;
            // The parameters follow the SET list in order, each bound to the current value of its
            // column.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "ID_textbescheid";
            parameter.DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "ID_textbescheid";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Reihenfolge";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "Reihenfolge";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Titel";
            parameter.DbType = global::System.Data.DbType.String;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.SourceColumn = "Titel";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Text";
            parameter.DbType = global::System.Data.DbType.String;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.SourceColumn = "Text";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Editierbar";
            parameter.DbType = global::System.Data.DbType.Boolean;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "Editierbar";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "SpecialProperty";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "SpecialProperty";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            // Same source column as the first parameter but the Original version; this pair is
            // what lets a key change work. If no row has the original key, the update affects zero
            // rows, which the adapter reports as a concurrency error.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_ID_textbescheid";
            parameter.DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.SourceColumn = "ID_textbescheid";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitConnection() {
            this._connection = new global::Devart.Data.SQLite.SQLiteConnection();
            // Taken from the application settings once, on the first Connection read with no
            // connection assigned.
            this._connection.ConnectionString = global::Baustellensicherung.Properties.Settings.Default.BaustellensicherungConnectionString;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitCommandCollection() {
            this._commandCollection = new global::Devart.Data.SQLite.SQLiteCommand[1];
            this._commandCollection[0] = new global::Devart.Data.SQLite.SQLiteCommand();
            // Through the Connection getter, so a default connection is created here if none
            // exists yet.
            this._commandCollection[0].Connection = this.Connection;
            // Reads every text block unfiltered, with no ORDER BY.
            this._commandCollection[0].CommandText = "SELECT ID_textbescheid, Reihenfolge, Titel, Text, Editierbar, SpecialProperty FROM \"main\".Textbaustein";
            this._commandCollection[0].CommandType = global::System.Data.CommandType.Text;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int Fill(BaustellensicherungDataSet.TextbausteinDataTable dataTable) {
            // Assigned on each call because the adapter's select command is never set anywhere
            // else.
            this.Adapter.SelectCommand = this.CommandCollection[0];
            // The table is cleared before the query, so a failing query leaves it empty.
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            // Returns the number of rows added or refreshed; 0 when Textbaustein is empty.
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow[] dataRows) {
            // Each row runs the command for its state: Added uses the insert, Modified the update,
            // Deleted the delete, and unchanged rows are skipped. The return value counts the rows
            // the adapter updated, so an empty array gives 0.
            return this.Adapter.Update(dataRows);
        }
    }
}
