/*
 * Moves rows of the Fussnote table between a SQLite database, reached through the Devart provider,
 * and the typed FussnoteDataTable of BaustellensicherungDataSet. The connection, the data adapter
 * with its insert, update and delete commands, and the array holding the SELECT command are each
 * built on first access. All of them are given the same connection object, so setting Connection
 * or Transaction reaches every command at once. Fill and GetData run the one SELECT. The Update
 * overloads that take tables, data sets or rows let the adapter pick a command per row state.
 * Insert, Delete and the scalar Update overloads bind their arguments by parameter index and
 * execute at once, changing a row only while its stored values still equal the originals passed
 * in.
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
    public class FussnoteTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// Stays null until Adapter is first read, which runs InitAdapter. It then holds the table
        /// mapping and the insert, update and delete commands. Its SelectCommand is not set there;
        /// Fill and GetData assign it on every call.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteDataAdapter _adapter;
        
        /// <summary>
        /// Null until the Connection getter builds it from the application settings or a caller
        /// assigns a connection through the setter. Every command created afterwards reads it
        /// through the Connection property.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteConnection _connection;
        
        /// <summary>
        /// Only stored here and copied onto the commands by the Transaction setter. This class
        /// never begins, commits or rolls back a transaction itself, so the caller owns its
        /// lifetime.
        /// </summary>
        private global::System.Data.Common.DbTransaction _transaction;
        
        /// <summary>
        /// Query commands, built lazily by InitCommandCollection. The array has one entry, the
        /// SELECT at index 0, which Fill and GetData use.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteCommand[] _commandCollection;

        /// <summary>
        /// Read only by Fill. GetData always fills a new table, so this flag does not affect it.
        /// </summary>
        private bool _clearBeforeFill;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public FussnoteTableAdapter() {
            // Starts as true, so each Fill empties the target table before loading unless a caller
            // switches this off.
            this.ClearBeforeFill = true;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        protected internal global::Devart.Data.SQLite.SQLiteDataAdapter Adapter {
            // Builds the adapter on first read. InitAdapter reads Connection in turn, so the first
            // access to Adapter may also create the connection.
            get {
                if ((this._adapter == null)) {
                    this.InitAdapter();
                }
                return this._adapter;
            }
        }
        
        /// <summary>
        /// Reading this property creates a connection from the settings if none is set yet. Writing
        /// it points every existing command at the new connection.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        internal global::Devart.Data.SQLite.SQLiteConnection Connection {
            get {
                if ((this._connection == null)) {
                    this.InitConnection();
                }
                return this._connection;
            }
            // Reading Adapter and CommandCollection below forces them to be built if they do not
            // exist yet. While being built they read Connection, which by then returns the value
            // just stored. So whether the commands existed before or not, all of them end up on
            // the new connection.
            set {
                this._connection = value;
                // The adapter's SelectCommand is not updated here. It is the same object as
                // CommandCollection[0], which the loop below covers.
                if ((this.Adapter.InsertCommand != null)) {
                    this.Adapter.InsertCommand.Connection = value;
                }
                if ((this.Adapter.DeleteCommand != null)) {
                    this.Adapter.DeleteCommand.Connection = value;
                }
                if ((this.Adapter.UpdateCommand != null)) {
                    this.Adapter.UpdateCommand.Connection = value;
                }
                // Null entries are skipped. The array built by InitCommandCollection fills its
                // only slot.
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
            // Returns only what was last assigned through the setter. It is not read back from the
            // commands, so a transaction set directly on a command is not seen here.
            get {
                return this._transaction;
            }
            // Stores the transaction and copies it onto the SELECT command and onto each adapter
            // command. Reading CommandCollection and Adapter creates them if needed, so later
            // Fill, Update, Insert and Delete calls all run inside this transaction. Assigning
            // null detaches them again.
            set {
                this._transaction = value;
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    ((global::System.Data.Common.DbCommand)(this.CommandCollection[i])).Transaction = this._transaction;
                }
                // The delete, insert and update commands are each assigned separately because the
                // adapter keeps them as independent objects.
                if (((this.Adapter != null) 
                            && (this.Adapter.DeleteCommand != null))) {
                    ((global::System.Data.Common.DbCommand)(this.Adapter.DeleteCommand)).Transaction = this._transaction;
                }
                if (((this.Adapter != null) 
                            && (this.Adapter.InsertCommand != null))) {
                    ((global::System.Data.Common.DbCommand)(this.Adapter.InsertCommand)).Transaction = this._transaction;
                }
                if (((this.Adapter != null) 
                            && (this.Adapter.UpdateCommand != null))) {
                    ((global::System.Data.Common.DbCommand)(this.Adapter.UpdateCommand)).Transaction = this._transaction;
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        protected global::Devart.Data.SQLite.SQLiteCommand[] CommandCollection {
            // Builds the command array on first read, so Fill and GetData never see it unset.
            get {
                if ((this._commandCollection == null)) {
                    this.InitCommandCollection();
                }
                return this._commandCollection;
            }
        }

        /// <summary>
        /// Public switch for whether Fill clears the table first. The default is true, set in the
        /// constructor.
        /// </summary>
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
            // Creates the adapter, maps the query result onto the Fussnote table, and builds the
            // DELETE, INSERT and UPDATE commands with their parameters. Parameters are added in a
            // fixed order, and Insert, Delete and the scalar Update address them by that position.
            this._adapter = new global::Devart.Data.SQLite.SQLiteDataAdapter();
            // DbDataAdapter names the first result set of a fill "Table" by default. Mapping that
            // name routes the loaded rows into the data set table "Fussnote". The column mappings
            // are one-to-one with the same names.
            global::System.Data.Common.DataTableMapping tableMapping = new global::System.Data.Common.DataTableMapping();
            tableMapping.SourceTable = "Table";
            tableMapping.DataSetTable = "Fussnote";
            tableMapping.ColumnMappings.Add("ID_fussnote", "ID_fussnote");
            tableMapping.ColumnMappings.Add("Kurzbeschreibung", "Kurzbeschreibung");
            tableMapping.ColumnMappings.Add("Beschreibung", "Beschreibung");
            tableMapping.ColumnMappings.Add("Tooltip_breite", "Tooltip_breite");
            tableMapping.ColumnMappings.Add("Tooltip_hoehe", "Tooltip_hoehe");
            tableMapping.ColumnMappings.Add("Tooltip_bild", "Tooltip_bild");
            this._adapter.TableMappings.Add(tableMapping);
            // The DELETE removes a row only if every original value except the image still
            // matches. For a nullable column, "col = NULL" is never true in SQL, so each one is
            // matched by an IsNull flag plus a value. With Tooltip_breite originally NULL, the
            // flag is 1 and the "IS NULL" branch matches. With 240, the flag is 0 and only "= 240"
            // can match.
            this._adapter.DeleteCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.DeleteCommand.Connection = this.Connection;
            ((global::System.Data.Common.DbCommand)(this._adapter.DeleteCommand)).CommandText = "DELETE FROM \"main\".\"Fussnote\" WHERE ((\"ID_fussnote\" = :Original_ID_fu" +
                "ssnote) AND (\"Kurzbeschreibung\" = :Original_Kurzbeschreibung) AND (\"Beschr" +
                "eibung\" = :Original_Beschreibung) AND ((:IsNull_Tooltip_breite = 1 AND \"Tool" +
                "tip_breite\" IS NULL) OR (\"Tooltip_breite\" = :Original_Tooltip_breite)) AND (" +
                "(:IsNull_Tooltip_hoehe = 1 AND \"Tooltip_hoehe\" IS NULL) OR (\"Tooltip_hoehe\" " +
                "= :Original_Tooltip_hoehe)))";
            ((global::System.Data.Common.DbCommand)(this._adapter.DeleteCommand)).CommandType = global::System.Data.CommandType.Text;
            // DELETE parameter 0 is the key. The order 0 to 6 here must stay in step with the
            // indexes Delete writes to.
            global::Devart.Data.SQLite.SQLiteParameter parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_ID_fussnote";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(1));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "ID_fussnote";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            // The text columns set only the provider's own type and no DbType.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Kurzbeschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Kurzbeschreibung";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Beschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Beschreibung";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            // With SourceColumnNullMapping set, the adapter does not pass the column value. It
            // passes 1 when the original value is DBNull and 0 otherwise, which drives the "IS
            // NULL" branch of the WHERE clause.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "IsNull_Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumnNullMapping = true;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            // Paired with the flag before it. It carries the actual original width, which only the
            // equality branch uses when the flag is 0.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            // The same flag and value pair for Tooltip_hoehe, at DELETE parameter positions 5 and
            // 6.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "IsNull_Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumnNullMapping = true;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            // The INSERT writes all six columns, including ID_fussnote, so the key comes from the
            // row or caller and is never generated here. These parameters use the default Current
            // version, so an adapter update inserts the row's present values.
            this._adapter.InsertCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.InsertCommand.Connection = this.Connection;
            ((global::System.Data.Common.DbCommand)(this._adapter.InsertCommand)).CommandText = @"INSERT INTO ""main"".""Fussnote"" (""ID_fussnote"", ""Kurzbeschreibung"", ""Beschreibung"", ""Tooltip_breite"", ""Tooltip_hoehe"", ""Tooltip_bild"") VALUES (:ID_fussnote, :Kurzbeschreibung, :Beschreibung, :Tooltip_breite, :Tooltip_hoehe, :Tooltip_bild)";
            ((global::System.Data.Common.DbCommand)(this._adapter.InsertCommand)).CommandType = global::System.Data.CommandType.Text;
            // INSERT parameters 0 to 5 follow the column order of the statement, which Insert
            // relies on when binding by index.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "ID_fussnote";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(1));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "ID_fussnote";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Kurzbeschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Kurzbeschreibung";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Beschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Beschreibung";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_breite";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_hoehe";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // The image is passed as a binary blob. It takes part in INSERT and UPDATE but not in
            // any WHERE match.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Tooltip_bild";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Binary;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(4));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_bild";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // The UPDATE sets all six columns from the row's current values, parameters 0 to 5. It
            // matches the target row by its original values, parameters 6 to 12, with the same
            // null-flag scheme as DELETE. When no row matches, nothing changes and the affected
            // count is 0.
            this._adapter.UpdateCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.UpdateCommand.Connection = this.Connection;
            ((global::System.Data.Common.DbCommand)(this._adapter.UpdateCommand)).CommandText = @"UPDATE ""main"".""Fussnote"" SET ""ID_fussnote"" = :ID_fussnote, ""Kurzbeschreibung"" = :Kurzbeschreibung, ""Beschreibung"" = :Beschreibung, ""Tooltip_breite"" = :Tooltip_breite, ""Tooltip_hoehe"" = :Tooltip_hoehe, ""Tooltip_bild"" = :Tooltip_bild WHERE ((""ID_fussnote"" = :Original_ID_fussnote) AND (""Kurzbeschreibung"" = :Original_Kurzbeschreibung) AND (""Beschreibung"" = :Original_Beschreibung) AND ((:IsNull_Tooltip_breite = 1 AND ""Tooltip_breite"" IS NULL) OR (""Tooltip_breite"" = :Original_Tooltip_breite)) AND ((:IsNull_Tooltip_hoehe = 1 AND ""Tooltip_hoehe"" IS NULL) OR (""Tooltip_hoehe"" = :Original_Tooltip_hoehe)))";
            ((global::System.Data.Common.DbCommand)(this._adapter.UpdateCommand)).CommandType = global::System.Data.CommandType.Text;
            // SET parameters carry no SourceVersion, so they take the Current value of each
            // column, including a possibly changed key.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "ID_fussnote";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(1));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "ID_fussnote";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Kurzbeschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Kurzbeschreibung";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Beschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Beschreibung";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_breite";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_hoehe";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Tooltip_bild";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Binary;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(4));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_bild";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            // From here on, the parameters read the Original row version for the WHERE clause, in
            // the same order as the DELETE parameters.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_ID_fussnote";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(1));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "ID_fussnote";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Kurzbeschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Kurzbeschreibung";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Beschreibung";
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(3));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Beschreibung";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            // Null flag for the original width: 1 when it was DBNull, otherwise 0, computed by the
            // adapter through SourceColumnNullMapping.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "IsNull_Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumnNullMapping = true;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_breite";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            // Null flag and value for the original height, at UPDATE positions 11 and 12, the last
            // two parameters.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "IsNull_Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumnNullMapping = true;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            ((global::System.Data.Common.DbParameter)(parameter)).ParameterName = "Original_Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = ((global::Devart.Data.SQLite.SQLiteType)(20));
            ((global::System.Data.Common.DbParameter)(parameter)).IsNullable = true;
            ((global::System.Data.Common.DbParameter)(parameter)).SourceColumn = "Tooltip_hoehe";
            ((global::System.Data.Common.DbParameter)(parameter)).SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitConnection() {
            // Only creates the connection with the stored settings string; it is not opened here.
            // Adapter fills open and close it as needed, and Insert, Update and Delete open it
            // themselves when it is closed.
            this._connection = new global::Devart.Data.SQLite.SQLiteConnection();
            ((global::System.Data.Common.DbConnection)(this._connection)).ConnectionString = global::Baustellensicherung.Properties.Settings.Default.BaustellensicherungConnectionString;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitCommandCollection() {
            // Sized for one command. Index 0 is the SELECT that Fill and GetData install as the
            // adapter's SelectCommand.
            this._commandCollection = new global::Devart.Data.SQLite.SQLiteCommand[1];
            this._commandCollection[0] = new global::Devart.Data.SQLite.SQLiteCommand();
            // Goes through the Connection property, so it shares the adapter's connection, or
            // creates it if this is the first access.
            this._commandCollection[0].Connection = this.Connection;
            ((global::System.Data.Common.DbCommand)(this._commandCollection[0])).CommandText = "SELECT ID_fussnote, Kurzbeschreibung, Beschreibung, Tooltip_breite, Tooltip_ho" +
                "ehe, Tooltip_bild FROM \"main\".Fussnote";
            ((global::System.Data.Common.DbCommand)(this._commandCollection[0])).CommandType = global::System.Data.CommandType.Text;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int Fill(BaustellensicherungDataSet.FussnoteDataTable dataTable) {
            // SelectCommand is assigned on every call because InitAdapter never sets it. The
            // result is the number of rows the adapter added or refreshed.
            this.Adapter.SelectCommand = this.CommandCollection[0];
            // When clearing is off, newly loaded rows are added to what the table already holds
            // instead of replacing it.
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            // DbDataAdapter opens a closed connection for the fill and closes it again afterwards.
            // An already open connection, such as one carrying a transaction, stays open.
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Select, true)]
        public virtual BaustellensicherungDataSet.FussnoteDataTable GetData() {
            // Same SELECT as Fill, but into a fresh table, so ClearBeforeFill does not matter. The
            // row count from Fill is discarded and the table is returned.
            this.Adapter.SelectCommand = this.CommandCollection[0];
            BaustellensicherungDataSet.FussnoteDataTable dataTable = new BaustellensicherungDataSet.FussnoteDataTable();
            this.Adapter.Fill(dataTable);
            return dataTable;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(BaustellensicherungDataSet.FussnoteDataTable dataTable) {
            // The adapter walks the table's rows and runs InsertCommand for added rows,
            // UpdateCommand for modified rows and DeleteCommand for deleted rows, skipping
            // unchanged ones. It returns the total of affected rows. An update or delete that
            // affects 0 rows makes DbDataAdapter report a concurrency violation by default.
            return this.Adapter.Update(dataTable);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(BaustellensicherungDataSet dataSet) {
            // Works on the data set table named "Fussnote" and leaves all other tables of the data
            // set alone.
            return this.Adapter.Update(dataSet, "Fussnote");
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow dataRow) {
            // Wraps the single row in a one-element array, so the row is processed by the array
            // overload's rules. It returns 0 or 1 for a row that needs a command.
            return this.Adapter.Update(new global::System.Data.DataRow[] {
                        dataRow});
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow[] dataRows) {
            // Processes only the given rows, each by its RowState, with the same commands as the
            // table overload.
            return this.Adapter.Update(dataRows);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        public virtual int Delete(long Original_ID_fussnote, string Original_Kurzbeschreibung, string Original_Beschreibung, global::System.Nullable<int> Original_Tooltip_breite, global::System.Nullable<int> Original_Tooltip_hoehe) {
            // Binds by position in DELETE parameter order: 0 is the key, 1 and 2 the texts, then a
            // flag and value pair for width and one for height. The caller passes the originals
            // directly, since no DataRow is involved.
            this.Adapter.DeleteCommand.Parameters[0].Value = ((long)(Original_ID_fussnote));
            // Both text columns are required. A null argument throws before any parameter of the
            // command is sent to the database.
            if ((Original_Kurzbeschreibung == null)) {
                throw new global::System.ArgumentNullException("Original_Kurzbeschreibung");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[1].Value = ((string)(Original_Kurzbeschreibung));
            }
            if ((Original_Beschreibung == null)) {
                throw new global::System.ArgumentNullException("Original_Beschreibung");
            }
            else {
                this.Adapter.DeleteCommand.Parameters[2].Value = ((string)(Original_Beschreibung));
            }
            // If Original_Tooltip_breite is 320, the flag is set to 0 and the value to 320, so
            // only "= 320" can match. If it is null, the flag is 1 and the value DBNull, so only a
            // NULL column matches.
            if ((Original_Tooltip_breite.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[3].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[4].Value = ((int)(Original_Tooltip_breite.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[3].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            // The same scheme for the height at positions 5 and 6.
            if ((Original_Tooltip_hoehe.HasValue == true)) {
                this.Adapter.DeleteCommand.Parameters[5].Value = ((object)(0));
                this.Adapter.DeleteCommand.Parameters[6].Value = ((int)(Original_Tooltip_hoehe.Value));
            }
            else {
                this.Adapter.DeleteCommand.Parameters[5].Value = ((object)(1));
                this.Adapter.DeleteCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            // The state is remembered so the connection is closed afterwards only if this method
            // opened it. A connection the caller opened, for example for a transaction, is left
            // open.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.DeleteCommand.Connection.State;
            // Tests the Open bit of the state flags rather than comparing the whole state value.
            if (((this.Adapter.DeleteCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.DeleteCommand.Connection.Open();
            }
            try {
                // Returns the number of deleted rows: 0 when no row still matches every original
                // value, 1 for the key's row otherwise.
                int returnValue = this.Adapter.DeleteCommand.ExecuteNonQuery();
                return returnValue;
            }
            finally {
                // Runs even when ExecuteNonQuery throws, so a connection opened here is never left
                // open.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.DeleteCommand.Connection.Close();
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(long ID_fussnote, string Kurzbeschreibung, string Beschreibung, global::System.Nullable<int> Tooltip_breite, global::System.Nullable<int> Tooltip_hoehe, byte[] Tooltip_bild) {
            // Binds positions 0 to 5 in INSERT column order. The key must be supplied by the
            // caller, and a duplicate key fails in the database, not here.
            this.Adapter.InsertCommand.Parameters[0].Value = ((long)(ID_fussnote));
            // Both text arguments are required, and a null one throws before the database is
            // touched. The two sizes and the image may be null and become DBNull.
            if ((Kurzbeschreibung == null)) {
                throw new global::System.ArgumentNullException("Kurzbeschreibung");
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = ((string)(Kurzbeschreibung));
            }
            if ((Beschreibung == null)) {
                throw new global::System.ArgumentNullException("Beschreibung");
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = ((string)(Beschreibung));
            }
            if ((Tooltip_breite.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((int)(Tooltip_breite.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((Tooltip_hoehe.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((int)(Tooltip_hoehe.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            // A null array stores SQL NULL. Any other array, including an empty one, is passed as
            // a blob.
            if ((Tooltip_bild == null)) {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = ((byte[])(Tooltip_bild));
            }
            // Same open-if-closed and close-only-what-was-opened handling as in Delete.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            try {
                // Returns the number of inserted rows, which is 1 when the statement succeeds.
                int returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
                return returnValue;
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(long ID_fussnote, string Kurzbeschreibung, string Beschreibung, global::System.Nullable<int> Tooltip_breite, global::System.Nullable<int> Tooltip_hoehe, byte[] Tooltip_bild, long Original_ID_fussnote, string Original_Kurzbeschreibung, string Original_Beschreibung, global::System.Nullable<int> Original_Tooltip_breite, global::System.Nullable<int> Original_Tooltip_hoehe) {
            // Positions 0 to 5 are the new values for SET. Positions 6 to 12 are the originals for
            // the WHERE clause, in the same order Delete uses.
            this.Adapter.UpdateCommand.Parameters[0].Value = ((long)(ID_fussnote));
            // The new and the original text values are each checked for null. A null text argument
            // throws before the command runs.
            if ((Kurzbeschreibung == null)) {
                throw new global::System.ArgumentNullException("Kurzbeschreibung");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[1].Value = ((string)(Kurzbeschreibung));
            }
            if ((Beschreibung == null)) {
                throw new global::System.ArgumentNullException("Beschreibung");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[2].Value = ((string)(Beschreibung));
            }
            if ((Tooltip_breite.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[3].Value = ((int)(Tooltip_breite.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((Tooltip_hoehe.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((int)(Tooltip_hoehe.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            // The new image may be null and then clears the column. No original image is asked
            // for, since the WHERE clause does not compare it.
            if ((Tooltip_bild == null)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[5].Value = ((byte[])(Tooltip_bild));
            }
            // From here on, the originals are bound: the key first, then the texts, then the flag
            // and value pairs.
            this.Adapter.UpdateCommand.Parameters[6].Value = ((long)(Original_ID_fussnote));
            if ((Original_Kurzbeschreibung == null)) {
                throw new global::System.ArgumentNullException("Original_Kurzbeschreibung");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[7].Value = ((string)(Original_Kurzbeschreibung));
            }
            if ((Original_Beschreibung == null)) {
                throw new global::System.ArgumentNullException("Original_Beschreibung");
            }
            else {
                this.Adapter.UpdateCommand.Parameters[8].Value = ((string)(Original_Beschreibung));
            }
            // If Original_Tooltip_breite is null, the flag becomes 1 and the value DBNull, so the
            // row matches only while its width is still NULL in the database.
            if ((Original_Tooltip_breite.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[9].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[10].Value = ((int)(Original_Tooltip_breite.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[9].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((Original_Tooltip_hoehe.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[12].Value = ((int)(Original_Tooltip_hoehe.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            // The connection is opened only if it is closed, and closed again only if this method
            // opened it.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            try {
                // Returns the number of updated rows. A result of 0 means the row was deleted or
                // changed since its original values were read.
                int returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
                return returnValue;
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(string Kurzbeschreibung, string Beschreibung, global::System.Nullable<int> Tooltip_breite, global::System.Nullable<int> Tooltip_hoehe, byte[] Tooltip_bild, long Original_ID_fussnote, string Original_Kurzbeschreibung, string Original_Beschreibung, global::System.Nullable<int> Original_Tooltip_breite, global::System.Nullable<int> Original_Tooltip_hoehe) {
            // Keeps the key unchanged by passing Original_ID_fussnote also as the new ID_fussnote.
            // With an original key of 7, the statement becomes SET "ID_fussnote" = 7 ... WHERE
            // "ID_fussnote" = 7, while the other columns take the new values.
            return this.Update(Original_ID_fussnote, Kurzbeschreibung, Beschreibung, Tooltip_breite, Tooltip_hoehe, Tooltip_bild, Original_ID_fussnote, Original_Kurzbeschreibung, Original_Beschreibung, Original_Tooltip_breite, Original_Tooltip_hoehe);
        }
    }
}
