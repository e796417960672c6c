/*
 * Moves rows of the Antragsteller table between an SQLite database and the typed
 * AntragstellerDataTable of AdressenDataSet through one lazily built data adapter. The connection,
 * the adapter with its delete, insert and update commands, and the one-entry select command array
 * are each created on first access, and all of them use the same connection, which the Connection
 * and Transaction setters re-point together. Fill and GetData load rows with the select command.
 * The Update overloads that take tables, data sets or rows let the adapter pick insert, update or
 * delete by row state, while Delete, Insert and the value-based Update overloads fill command
 * parameters by position and run one statement. Updates and deletes only hit a row whose stored
 * columns, Logo aside, still equal the original values given.
 */
#pragma warning disable 1591

namespace Baustellensicherung.AdressenDataSetTableAdapters {
    
    
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public class AntragstellerTableAdapter : global::System.ComponentModel.Component {
        /// <summary>
        /// Built on first read of Adapter; it holds the table mapping plus the delete, insert and
        /// update commands, while its SelectCommand is assigned afresh by Fill and GetData from
        /// CommandCollection.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteDataAdapter _adapter;
        
        /// <summary>
        /// Shared by every command this class creates; it stays null until Connection is first read
        /// or assigned, and is never opened here except briefly inside Delete, Insert and the
        /// value-based Update.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteConnection _connection;
        
        /// <summary>
        /// Null unless a caller assigns Transaction; the value only reaches the commands through
        /// that setter, so commands created later would not pick it up on their own.
        /// </summary>
        private global::System.Data.Common.DbTransaction _transaction;
        
        /// <summary>
        /// Holds the select queries, of which InitCommandCollection creates exactly one; index 0 is
        /// the full-table SELECT used by Fill and GetData.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteCommand[] _commandCollection;

        /// <summary>
        /// Read only by Fill; GetData always starts from a new table and ignores it.
        /// </summary>
        private bool _clearBeforeFill;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public AntragstellerTableAdapter() {
            // Defaulting to true makes Fill replace the table's rows instead of appending to or
            // merging with rows already loaded.
            this.ClearBeforeFill = true;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        protected internal global::Devart.Data.SQLite.SQLiteDataAdapter Adapter {
            get {
                // Lazy creation: the adapter and its commands are built once, on the first access
                // from any member, and reused afterwards.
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
                // First read builds a connection from the application settings; it is not opened
                // here, only configured.
                if ((this._connection == null)) {
                    this.InitConnection();
                }
                return this._connection;
            }
            set {
                // The field is set before Adapter and CommandCollection are touched: if those are
                // still uninitialised, their Init methods read Connection, and with the field
                // already set they bind to the new value instead of building a default connection
                // from settings.
                this._connection = value;
                // Commands that already exist are re-pointed one by one; SelectCommand is not
                // handled here because it is one of the CommandCollection entries updated below.
                if ((this.Adapter.InsertCommand != null)) {
                    this.Adapter.InsertCommand.Connection = value;
                }
                if ((this.Adapter.DeleteCommand != null)) {
                    this.Adapter.DeleteCommand.Connection = value;
                }
                if ((this.Adapter.UpdateCommand != null)) {
                    this.Adapter.UpdateCommand.Connection = value;
                }
                // Reading CommandCollection may build the select command right now, in which case
                // it already picks up the new connection from the field set above.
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
                // Returns only what was last assigned; nothing here starts, commits or disposes a
                // transaction.
                return this._transaction;
            }
            set {
                // The connection is left untouched, so the commands keep whatever connection they
                // already have when they join the transaction.
                this._transaction = value;
                // No null check is needed per entry because InitCommandCollection fills every slot
                // of the array it creates.
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    ((global::System.Data.Common.DbCommand)(this.CommandCollection[i])).Transaction = this._transaction;
                }
                // Reading Adapter builds the adapter if needed, so the delete, insert and update
                // commands exist at this point and each of them is given the transaction.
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
            get {
                // Lazy creation of the select command array, bound to the current Connection at
                // creation time.
                if ((this._commandCollection == null)) {
                    this.InitCommandCollection();
                }
                return this._commandCollection;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public bool ClearBeforeFill {
            // Checked at the start of each Fill call; changing it affects later fills only.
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
            // Creates the adapter and its three write commands in one pass; the order in which
            // parameters are added fixes the indexes that Delete, Insert and Update later write
            // to, so adding or reordering a parameter here shifts every positional assignment
            // below.
            this._adapter = new global::Devart.Data.SQLite.SQLiteDataAdapter();
            // A fill result set arrives under the default source name "Table"; this mapping routes
            // it into the dataset table Antragsteller, and each column maps to a column of the
            // same name, so renaming a column on either side needs a matching change here.
            global::System.Data.Common.DataTableMapping tableMapping = new global::System.Data.Common.DataTableMapping();
            tableMapping.SourceTable = "Table";
            tableMapping.DataSetTable = "Antragsteller";
            tableMapping.ColumnMappings.Add("ID_antragsteller", "ID_antragsteller");
            tableMapping.ColumnMappings.Add("Vorname", "Vorname");
            tableMapping.ColumnMappings.Add("Nachname", "Nachname");
            tableMapping.ColumnMappings.Add("Firma", "Firma");
            tableMapping.ColumnMappings.Add("Strasse", "Strasse");
            tableMapping.ColumnMappings.Add("Hausnummer", "Hausnummer");
            tableMapping.ColumnMappings.Add("Postleitzahl", "Postleitzahl");
            tableMapping.ColumnMappings.Add("Ort", "Ort");
            tableMapping.ColumnMappings.Add("Logo", "Logo");
            tableMapping.ColumnMappings.Add("Logo_hoehe", "Logo_hoehe");
            // Registering the mapping on the adapter makes it apply to every Fill and to Update
            // calls that pass a table or rows.
            this._adapter.TableMappings.Add(tableMapping);
            // Delete command: its WHERE clause must match every original column value listed, so a
            // row changed in the database since it was loaded is left alone and the command
            // reports zero affected rows.
            this._adapter.DeleteCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.DeleteCommand.Connection = this.Connection;
            // Logo is not compared, so a changed logo alone does not stop the delete; Logo_hoehe
            // uses the IsNull flag so that a NULL original can still match, because plain equality
            // with NULL is never true in SQL.
            this._adapter.DeleteCommand.CommandText = @"DELETE FROM ""main"".""Antragsteller"" WHERE ((""ID_antragsteller"" = :Original_ID_antragsteller) AND (""Vorname"" = :Original_Vorname) AND (""Nachname"" = :Original_Nachname) AND (""Firma"" = :Original_Firma) AND (""Strasse"" = :Original_Strasse) AND (""Hausnummer"" = :Original_Hausnummer) AND (""Postleitzahl"" = :Original_Postleitzahl) AND (""Ort"" = :Original_Ort) AND ((:IsNull_Logo_hoehe = 1 AND ""Logo_hoehe"" IS NULL) OR (""Logo_hoehe"" = :Original_Logo_hoehe)))";
            this._adapter.DeleteCommand.CommandType = global::System.Data.CommandType.Text;
            // Parameter 0 of the delete command; together with the following ones this yields
            // indexes 0 to 9 in the order the statement names them.
            global::Devart.Data.SQLite.SQLiteParameter parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_ID_antragsteller";
            parameter.DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.IsNullable = true;
            parameter.SourceColumn = "ID_antragsteller";
            // Original version means the adapter reads the value the row had when it was loaded or
            // last accepted, not the edited one, which is what the concurrency match needs.
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Vorname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Vorname";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Nachname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Nachname";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Firma";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Firma";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Strasse";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Strasse";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Hausnummer";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Hausnummer";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Postleitzahl";
            // Postleitzahl is bound as a 32-bit integer here and in every other command, so a
            // postal code with a leading zero reaches the database as a number without that zero.
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Numeric;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Postleitzahl";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Ort";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Ort";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            // Index 8: the flag compared with 1 in the WHERE clause; it carries whether the
            // original Logo_hoehe was null, not the value itself.
            parameter.ParameterName = "IsNull_Logo_hoehe";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Numeric;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo_hoehe";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            // With null mapping on, the adapter puts 1 into this parameter when the row's original
            // Logo_hoehe is null and 0 otherwise, instead of copying the column value.
            parameter.SourceColumnNullMapping = true;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            // Index 9: the original Logo_hoehe value itself, used by the equality branch of the
            // WHERE clause.
            parameter.ParameterName = "Original_Logo_hoehe";
            parameter.DbType = global::System.Data.DbType.Double;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Real;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo_hoehe";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(parameter);
            // Insert command: used by adapter updates for rows in the Added state and by the
            // Insert method.
            this._adapter.InsertCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.InsertCommand.Connection = this.Connection;
            // ID_antragsteller is not in the column list, so this command never supplies the row's
            // ID; any value the DataTable holds for it is not sent.
            this._adapter.InsertCommand.CommandText = @"INSERT INTO Antragsteller
                         (Vorname, Nachname, Firma, Strasse, Hausnummer, Postleitzahl, Ort, Logo, Logo_hoehe)
VALUES        (:Vorname, :Nachname, :Firma, :Strasse, :Hausnummer, :Postleitzahl, :Ort, :Logo, :Logo_hoehe)";
            this._adapter.InsertCommand.CommandType = global::System.Data.CommandType.Text;
            // Insert parameters are added in the same order as the VALUES list, giving indexes 0
            // to 8 that the Insert method writes by position.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Vorname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            // Size sets the declared maximum length of the bound text value; it does not validate
            // the column value in the DataTable.
            parameter.Size = 1000;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Vorname";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Nachname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.Size = 1000;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Nachname";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Firma";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.Size = 1000;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Firma";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Strasse";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.Size = 1000;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Strasse";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Hausnummer";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.Size = 10;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Hausnummer";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Postleitzahl";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Numeric;
            parameter.Size = 4;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Postleitzahl";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Ort";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.Size = 1000;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Ort";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Logo";
            parameter.DbType = global::System.Data.DbType.Binary;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Blob;
            // Size is int.MaxValue, the largest allowed, so the logo blob is not limited by the
            // parameter declaration.
            parameter.Size = 2147483647;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Logo_hoehe";
            // On insert, Logo_hoehe is declared as a decimal, matching the decimal? argument of
            // Insert, whereas the update and delete commands declare it as a double.
            parameter.DbType = global::System.Data.DbType.Decimal;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Real;
            parameter.Size = 8;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo_hoehe";
            this._adapter.InsertCommand.Parameters.Add(parameter);
            // Update command: used by adapter updates for rows in the Modified state and by the
            // value-based Update overloads.
            this._adapter.UpdateCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.UpdateCommand.Connection = this.Connection;
            // SET writes all ten columns, ID_antragsteller included, from the current row values;
            // the WHERE clause repeats the delete command's original-value match, so a row edited
            // elsewhere in the meantime is not overwritten and zero rows are reported.
            this._adapter.UpdateCommand.CommandText = @"UPDATE ""main"".""Antragsteller"" SET ""ID_antragsteller"" = :ID_antragsteller, ""Vorname"" = :Vorname, ""Nachname"" = :Nachname, ""Firma"" = :Firma, ""Strasse"" = :Strasse, ""Hausnummer"" = :Hausnummer, ""Postleitzahl"" = :Postleitzahl, ""Ort"" = :Ort, ""Logo"" = :Logo, ""Logo_hoehe"" = :Logo_hoehe WHERE ((""ID_antragsteller"" = :Original_ID_antragsteller) AND (""Vorname"" = :Original_Vorname) AND (""Nachname"" = :Original_Nachname) AND (""Firma"" = :Original_Firma) AND (""Strasse"" = :Original_Strasse) AND (""Hausnummer"" = :Original_Hausnummer) AND (""Postleitzahl"" = :Original_Postleitzahl) AND (""Ort"" = :Original_Ort) AND ((:IsNull_Logo_hoehe = 1 AND ""Logo_hoehe"" IS NULL) OR (""Logo_hoehe"" = :Original_Logo_hoehe)))";
            this._adapter.UpdateCommand.CommandType = global::System.Data.CommandType.Text;
            // Indexes 0 to 9 carry the new values in SET order and 10 to 19 the original values in
            // WHERE order; the Update method below writes exactly those indexes.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "ID_antragsteller";
            parameter.DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.IsNullable = true;
            parameter.SourceColumn = "ID_antragsteller";
            // No SourceVersion is given for the SET parameters, so the adapter takes the Current
            // version, that is, the edited values of the row.
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Vorname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Vorname";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Nachname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Nachname";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Firma";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Firma";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Strasse";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Strasse";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Hausnummer";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Hausnummer";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Postleitzahl";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Numeric;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Postleitzahl";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Ort";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Ort";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Logo";
            parameter.DbType = global::System.Data.DbType.Binary;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Blob;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Logo_hoehe";
            parameter.DbType = global::System.Data.DbType.Double;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Real;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo_hoehe";
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            // From here on the parameters mirror the delete command's original-value parameters,
            // shifted by ten positions.
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_ID_antragsteller";
            parameter.DbType = global::System.Data.DbType.Int64;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            parameter.IsNullable = true;
            parameter.SourceColumn = "ID_antragsteller";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Vorname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Vorname";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Nachname";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Nachname";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Firma";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Firma";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Strasse";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Strasse";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Hausnummer";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Hausnummer";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Postleitzahl";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Numeric;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Postleitzahl";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            parameter.ParameterName = "Original_Ort";
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Ort";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            // Index 18, the null flag for Logo_hoehe; like its delete counterpart it is 1 when the
            // original value was null and 0 otherwise.
            parameter.ParameterName = "IsNull_Logo_hoehe";
            parameter.DbType = global::System.Data.DbType.Int32;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Numeric;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo_hoehe";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            parameter.SourceColumnNullMapping = true;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
            parameter = new global::Devart.Data.SQLite.SQLiteParameter();
            // Index 19, last parameter of the update command; it supplies the original Logo_hoehe
            // for the equality branch.
            parameter.ParameterName = "Original_Logo_hoehe";
            parameter.DbType = global::System.Data.DbType.Double;
            parameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Real;
            parameter.IsNullable = true;
            parameter.SourceColumn = "Logo_hoehe";
            parameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(parameter);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitConnection() {
            // The connection string comes from the application setting AdressenConnectionString;
            // changing that setting affects only connections created after the change.
            this._connection = new global::Devart.Data.SQLite.SQLiteConnection();
            this._connection.ConnectionString = Baustellensicherung.Properties.Settings.Default.AdressenConnectionString;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitCommandCollection() {
            // The array has a single slot; Fill and GetData rely on index 0 being the full-table
            // query.
            this._commandCollection = new global::Devart.Data.SQLite.SQLiteCommand[1];
            this._commandCollection[0] = new global::Devart.Data.SQLite.SQLiteCommand();
            // Reads Connection, which creates the default connection if none was assigned yet, so
            // the select shares the connection of the write commands.
            this._commandCollection[0].Connection = this.Connection;
            // The SELECT lists the same ten columns that the table mapping names, with no WHERE
            // clause, so every row of the table is loaded.
            this._commandCollection[0].CommandText = @"SELECT ID_antragsteller, Vorname, Nachname, Firma, Strasse, Hausnummer, Postleitzahl, Ort, Logo, Logo_hoehe FROM ""main"".Antragsteller";
            this._commandCollection[0].CommandType = global::System.Data.CommandType.Text;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int Fill(AdressenDataSet.AntragstellerDataTable dataTable) {
            // SelectCommand is assigned on every call rather than once, so the adapter always uses
            // the current entry of CommandCollection, including after a Connection change.
            this.Adapter.SelectCommand = this.CommandCollection[0];
            // Clearing removes all rows from the table, including unsaved changes, before the
            // reload; with ClearBeforeFill false the fetched rows are added to what is already
            // there.
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            // The return value is the count of rows the adapter added or refreshed in the table;
            // an empty database table yields 0.
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Select, true)]
        public virtual AdressenDataSet.AntragstellerDataTable GetData() {
            // Same query as Fill, but the rows go into a newly created table that is returned, so
            // no existing table is touched or cleared.
            this.Adapter.SelectCommand = this.CommandCollection[0];
            AdressenDataSet.AntragstellerDataTable dataTable = new AdressenDataSet.AntragstellerDataTable();
            this.Adapter.Fill(dataTable);
            return dataTable;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(AdressenDataSet.AntragstellerDataTable dataTable) {
            // For each changed row the adapter picks the insert, update or delete command by row
            // state; a row whose update or delete affects no rows raises a concurrency exception,
            // and the return value counts the rows successfully written.
            return this.Adapter.Update(dataTable);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(AdressenDataSet dataSet) {
            // Only the Antragsteller table of the data set is written; changes in other tables of
            // the set are not sent by this call.
            return this.Adapter.Update(dataSet, "Antragsteller");
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow dataRow) {
            // Wraps the single row in a one-element array so that the array overload's handling,
            // including concurrency checks, applies unchanged.
            return this.Adapter.Update(new global::System.Data.DataRow[] {
                        dataRow});
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow[] dataRows) {
            // Rows in the Unchanged state produce no command; an empty array writes nothing and
            // returns 0.
            return this.Adapter.Update(dataRows);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        public virtual int Delete(long Original_ID_antragsteller, string Original_Vorname, string Original_Nachname, string Original_Firma, string Original_Strasse, string Original_Hausnummer, int Original_Postleitzahl, string Original_Ort, global::System.Nullable<double> Original_Logo_hoehe) {
            ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[0])).Value = ((long)(Original_ID_antragsteller));
            // Each string argument is checked just before its slot is written; a null throws at
            // once, leaving the slots written so far holding the new values until the next call
            // overwrites them, and nothing is executed.
            if ((Original_Vorname == null)) {
                throw new global::System.ArgumentNullException("Original_Vorname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[1])).Value = ((string)(Original_Vorname));
            }
            if ((Original_Nachname == null)) {
                throw new global::System.ArgumentNullException("Original_Nachname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[2])).Value = ((string)(Original_Nachname));
            }
            if ((Original_Firma == null)) {
                throw new global::System.ArgumentNullException("Original_Firma");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[3])).Value = ((string)(Original_Firma));
            }
            if ((Original_Strasse == null)) {
                throw new global::System.ArgumentNullException("Original_Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[4])).Value = ((string)(Original_Strasse));
            }
            if ((Original_Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Original_Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[5])).Value = ((string)(Original_Hausnummer));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[6])).Value = ((int)(Original_Postleitzahl));
            if ((Original_Ort == null)) {
                throw new global::System.ArgumentNullException("Original_Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[7])).Value = ((string)(Original_Ort));
            }
            // Example: Original_Logo_hoehe null sets slot 8 to 1 and slot 9 to DBNull, so the
            // WHERE becomes (1 = 1 AND Logo_hoehe IS NULL) and only rows with a NULL height match;
            // a value of 2.5 sets 0 and 2.5, so only the equality branch can match.
            if ((Original_Logo_hoehe.HasValue == true)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[8])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[9])).Value = ((double)(Original_Logo_hoehe.Value));
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[8])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[9])).Value = global::System.DBNull.Value;
            }
            // The state is captured before any Open so that the finally block can restore it
            // exactly.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.DeleteCommand.Connection.State;
            // ConnectionState is a flags enum, so the Open bit is tested with a mask rather than
            // compared for equality.
            if (((this.Adapter.DeleteCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.DeleteCommand.Connection.Open();
            }
            int returnValue;
            try {
                // ExecuteNonQuery returns the count of deleted rows; 0 means no row still held all
                // the given original values, and this method raises no error in that case.
                returnValue = this.Adapter.DeleteCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed only if it was Closed on entry, so a connection the
                // caller opened, for example for a transaction, stays open after the call, even
                // when the command throws.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.DeleteCommand.Connection.Close();
                }
            }
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(string Vorname, string Nachname, string Firma, string Strasse, string Hausnummer, int Postleitzahl, string Ort, byte[] Logo, global::System.Nullable<decimal> Logo_hoehe) {
            // Every text argument must be non-null; an empty string is accepted and stored as an
            // empty text value.
            if ((Vorname == null)) {
                throw new global::System.ArgumentNullException("Vorname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[0])).Value = ((string)(Vorname));
            }
            if ((Nachname == null)) {
                throw new global::System.ArgumentNullException("Nachname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[1])).Value = ((string)(Nachname));
            }
            if ((Firma == null)) {
                throw new global::System.ArgumentNullException("Firma");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[2])).Value = ((string)(Firma));
            }
            if ((Strasse == null)) {
                throw new global::System.ArgumentNullException("Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[3])).Value = ((string)(Strasse));
            }
            if ((Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[4])).Value = ((string)(Hausnummer));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[5])).Value = ((int)(Postleitzahl));
            if ((Ort == null)) {
                throw new global::System.ArgumentNullException("Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[6])).Value = ((string)(Ort));
            }
            // A null logo is sent as DBNull, so the Logo column receives SQL NULL rather than an
            // empty blob.
            if ((Logo == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[7])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[7])).Value = ((byte[])(Logo));
            }
            // A missing height is sent as DBNull; a present one is passed as a decimal, the type
            // declared for this insert parameter.
            if ((Logo_hoehe.HasValue == true)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[8])).Value = ((decimal)(Logo_hoehe.Value));
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[8])).Value = global::System.DBNull.Value;
            }
            // Same open-and-restore pattern as in Delete: the connection is opened only if needed
            // and closed again only if it started closed.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                // The result is the count of inserted rows, 1 for a successful single insert; the
                // ID given to the new row is not returned here.
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(long ID_antragsteller, string Vorname, string Nachname, string Firma, string Strasse, string Hausnummer, int Postleitzahl, string Ort, byte[] Logo, global::System.Nullable<double> Logo_hoehe, long Original_ID_antragsteller, string Original_Vorname, string Original_Nachname, string Original_Firma, string Original_Strasse, string Original_Hausnummer, int Original_Postleitzahl, string Original_Ort, global::System.Nullable<double> Original_Logo_hoehe) {
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[0])).Value = ((long)(ID_antragsteller));
            // Same null rule as Insert for the new text values; the originals are checked the same
            // way further down, and any null aborts before the statement runs.
            if ((Vorname == null)) {
                throw new global::System.ArgumentNullException("Vorname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[1])).Value = ((string)(Vorname));
            }
            if ((Nachname == null)) {
                throw new global::System.ArgumentNullException("Nachname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[2])).Value = ((string)(Nachname));
            }
            if ((Firma == null)) {
                throw new global::System.ArgumentNullException("Firma");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[3])).Value = ((string)(Firma));
            }
            if ((Strasse == null)) {
                throw new global::System.ArgumentNullException("Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[4])).Value = ((string)(Strasse));
            }
            if ((Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[5])).Value = ((string)(Hausnummer));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[6])).Value = ((int)(Postleitzahl));
            if ((Ort == null)) {
                throw new global::System.ArgumentNullException("Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[7])).Value = ((string)(Ort));
            }
            // Unlike the text values, a null logo is allowed and becomes SQL NULL in the SET
            // clause.
            if ((Logo == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[8])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[8])).Value = ((byte[])(Logo));
            }
            // A null height is written as SQL NULL; a present value is passed as a double,
            // matching the update command's declared type.
            if ((Logo_hoehe.HasValue == true)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[9])).Value = ((double)(Logo_hoehe.Value));
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[9])).Value = global::System.DBNull.Value;
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[10])).Value = ((long)(Original_ID_antragsteller));
            // The original values fill slots 11 to 17 in WHERE order; they must be the values the
            // row had when it was read, or the WHERE clause matches nothing.
            if ((Original_Vorname == null)) {
                throw new global::System.ArgumentNullException("Original_Vorname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[11])).Value = ((string)(Original_Vorname));
            }
            if ((Original_Nachname == null)) {
                throw new global::System.ArgumentNullException("Original_Nachname");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[12])).Value = ((string)(Original_Nachname));
            }
            if ((Original_Firma == null)) {
                throw new global::System.ArgumentNullException("Original_Firma");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[13])).Value = ((string)(Original_Firma));
            }
            if ((Original_Strasse == null)) {
                throw new global::System.ArgumentNullException("Original_Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[14])).Value = ((string)(Original_Strasse));
            }
            if ((Original_Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Original_Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[15])).Value = ((string)(Original_Hausnummer));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[16])).Value = ((int)(Original_Postleitzahl));
            if ((Original_Ort == null)) {
                throw new global::System.ArgumentNullException("Original_Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[17])).Value = ((string)(Original_Ort));
            }
            // Same flag scheme as in Delete, on slots 18 and 19: 1 with DBNull for a null original
            // height, 0 with the value otherwise.
            if ((Original_Logo_hoehe.HasValue == true)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[18])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[19])).Value = ((double)(Original_Logo_hoehe.Value));
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[18])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[19])).Value = global::System.DBNull.Value;
            }
            // Same open-and-restore pattern as Delete and Insert, applied to the update command's
            // connection.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            int returnValue;
            try {
                // Returns the count of updated rows; 0 means the original values no longer match
                // any stored row, and this method does not raise an error for it.
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(string Vorname, string Nachname, string Firma, string Strasse, string Hausnummer, int Postleitzahl, string Ort, byte[] Logo, global::System.Nullable<double> Logo_hoehe, long Original_ID_antragsteller, string Original_Vorname, string Original_Nachname, string Original_Firma, string Original_Strasse, string Original_Hausnummer, int Original_Postleitzahl, string Original_Ort, global::System.Nullable<double> Original_Logo_hoehe) {
            // Passes Original_ID_antragsteller in as the new ID as well, so this overload changes
            // every column except the ID, which stays as it was.
            return this.Update(Original_ID_antragsteller, Vorname, Nachname, Firma, Strasse, Hausnummer, Postleitzahl, Ort, Logo, Logo_hoehe, Original_ID_antragsteller, Original_Vorname, Original_Nachname, Original_Firma, Original_Strasse, Original_Hausnummer, Original_Postleitzahl, Original_Ort, Original_Logo_hoehe);
        }
    }
}

#pragma warning restore 1591
