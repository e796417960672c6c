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
    public class AdresseTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// Stays null until the Adapter property is first read, and InitAdapter then fills it with
        /// the table mapping and the insert, update and delete commands. It holds no select command
        /// of its own: Fill and GetData assign one before each load.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteDataAdapter _adapter;
        
        /// <summary>
        /// Shared by every command this class builds. It stays null until Connection is first read,
        /// which loads the connection string from settings, or until a caller assigns a connection
        /// through the setter.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteConnection _connection;
        
        /// <summary>
        /// Only stored here and copied onto the commands by the Transaction setter. No method in
        /// this class begins, commits or rolls back a transaction, so that stays with whoever
        /// assigns it.
        /// </summary>
        private global::System.Data.Common.DbTransaction _transaction;
        
        /// <summary>
        /// Holds the query commands, built on first use by InitCommandCollection. It has exactly
        /// one entry, index 0, the SELECT of all Adresse columns that both Fill and GetData use.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteCommand[] _commandCollection;

        /// <summary>
        /// Read only by Fill, which empties the target table first when this is true. GetData
        /// ignores it because it always fills a fresh table.
        /// </summary>
        private bool _clearBeforeFill;

        /// <summary>
        /// Sets ClearBeforeFill to true, so unless a caller changes it, each Fill replaces the
        /// table's contents rather than adding to them. Nothing else is built here: the connection,
        /// the adapter and the commands are all created on first access.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public AdresseTableAdapter() {
            this.ClearBeforeFill = true;
        }
        
        /// <summary>
        /// Builds the adapter on first read through InitAdapter and then returns the same instance
        /// every time. Because InitAdapter reads Connection, the first access to Adapter also
        /// creates the default connection if none was assigned yet.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        protected internal global::Devart.Data.SQLite.SQLiteDataAdapter Adapter {
            get {
                if ((this._adapter == null)) {
                    this.InitAdapter();
                }
                return this._adapter;
            }
        }
        
        /// <summary>
        /// The getter creates the connection from the stored connection string on first read. The
        /// setter replaces it on every command that already exists or is built by touching Adapter
        /// and CommandCollection.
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
            // The field is assigned before Adapter and CommandCollection are touched. If either is
            // still unbuilt, reading it now runs its init method, which reads Connection and so
            // picks up the new value directly instead of creating a default connection first.
            set {
                this._connection = value;
                // Each command is checked for null before it is rewired. After InitAdapter has
                // run, all three exist, so every one of them ends up on the new connection.
                if ((this.Adapter.InsertCommand != null)) {
                    this.Adapter.InsertCommand.Connection = value;
                }
                if ((this.Adapter.DeleteCommand != null)) {
                    this.Adapter.DeleteCommand.Connection = value;
                }
                if ((this.Adapter.UpdateCommand != null)) {
                    this.Adapter.UpdateCommand.Connection = value;
                }
                // Reading CommandCollection builds the SELECT if needed, so the query command is
                // rewired as well, and Fill and GetData then run on the assigned connection.
                // Entries that are null are skipped.
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    if ((this.CommandCollection[i] != null)) {
                        ((global::System.Data.Common.DbCommand)(this.CommandCollection[i])).Connection = value;
                    }
                }
            }
        }
        
        /// <summary>
        /// The setter copies the transaction onto the SELECT and onto the adapter's delete, insert
        /// and update commands. Passing null detaches all of them again.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        internal global::System.Data.Common.DbTransaction Transaction {
            get {
                return this._transaction;
            }
            set {
                this._transaction = value;
                // Reading CommandCollection here builds the SELECT on first use, so even a
                // transaction set before any query is applied to the command that Fill and GetData
                // later hand to the adapter.
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    ((global::System.Data.Common.DbCommand)(this.CommandCollection[i])).Transaction = this._transaction;
                }
                // Reading Adapter builds the adapter if needed. The three checks that follow give
                // the delete, insert and update commands the same transaction as the select, so
                // every statement issued by Update runs inside it.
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
        
        /// <summary>
        /// Builds the one-element query array on first read and returns the cached array after
        /// that. Fill, GetData and both setters reach the SELECT only through this property.
        /// </summary>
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

        /// <summary>
        /// Plain flag with no side effects. It only changes what Fill does to rows already in the
        /// target table before loading.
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

        /// <summary>
        /// Builds the adapter with three parts: a table mapping from the provider's result name to
        /// the Adresse table, a DELETE and an UPDATE that match every original column value, and an
        /// INSERT of all columns except ID_adresse. The order in which parameters are added fixes
        /// their indexes, and Delete, Insert and the value-list Update overloads write to those
        /// indexes, so a parameter must never be added, removed or reordered on its own.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitAdapter() {
            this._adapter = new global::Devart.Data.SQLite.SQLiteDataAdapter();
            // The adapter names the first result set "Table" by default. This mapping sends it to
            // the data set table "Adresse" and maps each column to the column of the same name,
            // which is also what lets Update(AdressenDataSet) find its rows by that name.
            global::System.Data.Common.DataTableMapping tableMapping = new global::System.Data.Common.DataTableMapping();
            tableMapping.SourceTable = "Table";
            tableMapping.DataSetTable = "Adresse";
            tableMapping.ColumnMappings.Add("ID_adresse", "ID_adresse");
            tableMapping.ColumnMappings.Add("Bezeichnung", "Bezeichnung");
            tableMapping.ColumnMappings.Add("Ansprechpartner_vorname", "Ansprechpartner_vorname");
            tableMapping.ColumnMappings.Add("Ansprechpartner_nachname", "Ansprechpartner_nachname");
            tableMapping.ColumnMappings.Add("Strasse", "Strasse");
            tableMapping.ColumnMappings.Add("Postleitzahl", "Postleitzahl");
            tableMapping.ColumnMappings.Add("Ort", "Ort");
            tableMapping.ColumnMappings.Add("Hausnummer", "Hausnummer");
            tableMapping.ColumnMappings.Add("Ansprechpartner_anrede", "Ansprechpartner_anrede");
            this._adapter.TableMappings.Add(tableMapping);
            // The delete command is used by Adapter.Update for rows in the Deleted state and by
            // Delete, and it gets the shared connection at creation.
            this._adapter.DeleteCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.DeleteCommand.Connection = this.Connection;
            // A row is deleted only if every column still holds its original value. Nullable
            // columns use a flag pair: for Ansprechpartner_vorname originally null, the flag is 1
            // and the value parameter is NULL, so the left branch matches only a NULL column and
            // the right branch compares with NULL and never matches. For "Anna", the flag is 0,
            // which disables the left branch and leaves the plain equality.
            this._adapter.DeleteCommand.CommandText = @"DELETE FROM ""main"".""Adresse"" WHERE ((""ID_adresse"" = :Original_ID_adresse) AND (""Bezeichnung"" = :Original_Bezeichnung) AND ((:IsNull_Ansprechpartner_vorname = 1 AND ""Ansprechpartner_vorname"" IS NULL) OR (""Ansprechpartner_vorname"" = :Original_Ansprechpartner_vorname)) AND ((:IsNull_Ansprechpartner_nachname = 1 AND ""Ansprechpartner_nachname"" IS NULL) OR (""Ansprechpartner_nachname"" = :Original_Ansprechpartner_nachname)) AND (""Strasse"" = :Original_Strasse) AND (""Postleitzahl"" = :Original_Postleitzahl) AND (""Ort"" = :Original_Ort) AND (""Hausnummer"" = :Original_Hausnummer) AND ((:IsNull_Ansprechpartner_anrede = 1 AND ""Ansprechpartner_anrede"" IS NULL) OR (""Ansprechpartner_anrede"" = :Original_Ansprechpartner_anrede)))";
            this._adapter.DeleteCommand.CommandType = global::System.Data.CommandType.Text;
            global::Devart.Data.SQLite.SQLiteParameter dp;
            // Index 0 of the delete command. Each parameter here uses SourceVersion Original, so
            // when Adapter.Update deletes a row it binds the value the row had when it was loaded,
            // not any later edit.
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_ID_adresse";
            dp.DbType = global::System.Data.DbType.Int64;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            dp.IsNullable = true;
            dp.SourceColumn = "ID_adresse";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Bezeichnung";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Bezeichnung";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            // Index 2 is the null flag for Ansprechpartner_vorname. With SourceColumnNullMapping
            // set, the adapter binds 1 when the row's original value is null and 0 otherwise, and
            // the value itself goes to the next parameter, index 3.
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "IsNull_Ansprechpartner_vorname";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_vorname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            dp.SourceColumnNullMapping = true;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ansprechpartner_vorname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_vorname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "IsNull_Ansprechpartner_nachname";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_nachname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            dp.SourceColumnNullMapping = true;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ansprechpartner_nachname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_nachname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Strasse";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Strasse";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            // Postleitzahl is bound as a 32-bit integer, matching the int that the public methods
            // take for it. Required columns such as this one get no null flag and use plain
            // equality in the WHERE clause.
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Postleitzahl";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Postleitzahl";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ort";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ort";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Hausnummer";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Hausnummer";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            // The anrede flag and value land at indexes 10 and 11, the last two of the delete
            // command, which is the layout Delete writes to.
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "IsNull_Ansprechpartner_anrede";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_anrede";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            dp.SourceColumnNullMapping = true;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ansprechpartner_anrede";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_anrede";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(dp);
            // The insert command serves rows in the Added state during Adapter.Update and the
            // Insert method. Its eight parameters take current values in column order, from
            // Bezeichnung at index 0 to Ansprechpartner_anrede at index 7.
            this._adapter.InsertCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.InsertCommand.Connection = this.Connection;
            // ID_adresse is absent from the column list, so its value is left to the database and
            // whatever ID a new DataRow holds is not sent.
            this._adapter.InsertCommand.CommandText = @"INSERT INTO Adresse
                         (Bezeichnung, Ansprechpartner_vorname, Ansprechpartner_nachname, Strasse, Postleitzahl, Ort, Hausnummer, Ansprechpartner_anrede)
VALUES        (:Bezeichnung, :Ansprechpartner_vorname, :Ansprechpartner_nachname, :Strasse, :Postleitzahl, :Ort, :Hausnummer, :Ansprechpartner_anrede)";
            this._adapter.InsertCommand.CommandType = global::System.Data.CommandType.Text;
            // Insert parameters set no SourceVersion, so the adapter binds each row's current
            // value, which for an added row is the only version it has.
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Bezeichnung";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.Size = 1000;
            dp.IsNullable = true;
            dp.SourceColumn = "Bezeichnung";
            this._adapter.InsertCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ansprechpartner_vorname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.Size = 100;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_vorname";
            this._adapter.InsertCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ansprechpartner_nachname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.Size = 100;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_nachname";
            this._adapter.InsertCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Strasse";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.Size = 1000;
            dp.IsNullable = true;
            dp.SourceColumn = "Strasse";
            this._adapter.InsertCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Postleitzahl";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.Size = 4;
            dp.IsNullable = true;
            dp.SourceColumn = "Postleitzahl";
            this._adapter.InsertCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ort";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.Size = 1000;
            dp.IsNullable = true;
            dp.SourceColumn = "Ort";
            this._adapter.InsertCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Hausnummer";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.Size = 10;
            dp.IsNullable = true;
            dp.SourceColumn = "Hausnummer";
            this._adapter.InsertCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ansprechpartner_anrede";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.Size = 100;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_anrede";
            this._adapter.InsertCommand.Parameters.Add(dp);
            // The update command serves rows in the Modified state and both value-list Update
            // overloads. It carries 21 parameters: nine new values first, then twelve original
            // values and null flags in the same layout as the delete command.
            this._adapter.UpdateCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.UpdateCommand.Connection = this.Connection;
            // The SET list also writes ID_adresse, so a row can get a new ID. The WHERE clause is
            // the same all-columns match as in DELETE, so an edit made by someone else since
            // loading leaves zero rows updated.
            this._adapter.UpdateCommand.CommandText = "UPDATE \"main\".\"Adresse\" SET \"ID_adresse\" = :ID_adresse, \"Bezeichnung\" = :Bezeic" +
                "hnung, \"Ansprechpartner_vorname\" = :Ansprechpartner_vorname, \"Ansprechpartner_" +
                "nachname\" = :Ansprechpartner_nachname, \"Strasse\" = :Strasse, \"Postleitzahl\" = " +
                ":Postleitzahl, \"Ort\" = :Ort, \"Hausnummer\" = :Hausnummer, \"Ansprechpartner_anr" +
                "ede\" = :Ansprechpartner_anrede WHERE ((\"ID_adresse\" = :Original_ID_adresse) AND" +
                " (\"Bezeichnung\" = :Original_Bezeichnung) AND ((:IsNull_Ansprechpartner_vorname " +
                "= 1 AND \"Ansprechpartner_vorname\" IS NULL) OR (\"Ansprechpartner_vorname\" = :Ori" +
                "ginal_Ansprechpartner_vorname)) AND ((:IsNull_Ansprechpartner_nachname = 1 AND \"A" +
                "nsprechpartner_nachname\" IS NULL) OR (\"Ansprechpartner_nachname\" = :Original_Ans" +
                "prechpartner_nachname)) AND (\"Strasse\" = :Original_Strasse) AND (\"Postleitzahl\" " +
                "= :Original_Postleitzahl) AND (\"Ort\" = :Original_Ort) AND (\"Hausnummer\" = :Origi" +
                "nal_Hausnummer) AND ((:IsNull_Ansprechpartner_anrede = 1 AND \"Ansprechpartner_anr" +
                "ede\" IS NULL) OR (\"Ansprechpartner_anrede\" = :Original_Ansprechpartner_anrede)))";
            this._adapter.UpdateCommand.CommandType = global::System.Data.CommandType.Text;
            // Indexes 0 to 8 carry the new values. Without a SourceVersion they read each row's
            // current version, so the adapter writes the edited values.
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "ID_adresse";
            dp.DbType = global::System.Data.DbType.Int64;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            dp.IsNullable = true;
            dp.SourceColumn = "ID_adresse";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Bezeichnung";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Bezeichnung";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ansprechpartner_vorname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_vorname";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ansprechpartner_nachname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_nachname";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Strasse";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Strasse";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Postleitzahl";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Postleitzahl";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ort";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ort";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Hausnummer";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Hausnummer";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Ansprechpartner_anrede";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_anrede";
            this._adapter.UpdateCommand.Parameters.Add(dp);
            // From here, indexes 9 to 20 repeat the delete parameters against Original versions,
            // shifted by nine. For example, the vorname flag sits at 11 and its value at 12 here,
            // against 2 and 3 in the delete command.
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_ID_adresse";
            dp.DbType = global::System.Data.DbType.Int64;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            dp.IsNullable = true;
            dp.SourceColumn = "ID_adresse";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Bezeichnung";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Bezeichnung";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "IsNull_Ansprechpartner_vorname";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_vorname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            dp.SourceColumnNullMapping = true;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ansprechpartner_vorname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_vorname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "IsNull_Ansprechpartner_nachname";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_nachname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            dp.SourceColumnNullMapping = true;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ansprechpartner_nachname";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_nachname";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Strasse";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Strasse";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Postleitzahl";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Postleitzahl";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ort";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ort";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Hausnummer";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Hausnummer";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "IsNull_Ansprechpartner_anrede";
            dp.DbType = global::System.Data.DbType.Int32;
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Variant;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_anrede";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            dp.SourceColumnNullMapping = true;
            this._adapter.UpdateCommand.Parameters.Add(dp);
            dp = new global::Devart.Data.SQLite.SQLiteParameter();
            dp.ParameterName = "Original_Ansprechpartner_anrede";
            dp.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            dp.IsNullable = true;
            dp.SourceColumn = "Ansprechpartner_anrede";
            dp.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(dp);
        }
        
        /// <summary>
        /// Creates the shared connection without opening it. The methods that run commands open it
        /// only when needed.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitConnection() {
            this._connection = new global::Devart.Data.SQLite.SQLiteConnection();
            // The connection string comes from the application settings entry
            // AdressenConnectionString, so a different database file is chosen there or by
            // assigning Connection, not here.
            this._connection.ConnectionString = global::Baustellensicherung.Properties.Settings.Default.AdressenConnectionString;
        }
        
        /// <summary>
        /// Builds the single query command on the shared connection. Because it reads Connection, a
        /// connection assigned beforehand is used directly.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitCommandCollection() {
            this._commandCollection = new global::Devart.Data.SQLite.SQLiteCommand[1];
            this._commandCollection[0] = new global::Devart.Data.SQLite.SQLiteCommand();
            this._commandCollection[0].Connection = this.Connection;
            // The selected column names equal the mapping's source names, so each value lands in
            // the data set column of the same name. There is no WHERE, so every row of Adresse is
            // read.
            this._commandCollection[0].CommandText = "SELECT ID_adresse, Bezeichnung, Ansprechpartner_vorname, Ansprechpartner_nachname" +
                ", Strasse, Postleitzahl, Ort, Hausnummer, Ansprechpartner_anrede FROM \"main\".Adre" +
                "sse";
            this._commandCollection[0].CommandType = global::System.Data.CommandType.Text;
        }
        
        /// <summary>
        /// Loads every Adresse row into the given table and returns the adapter's count of rows
        /// added or refreshed. With ClearBeforeFill false, the table keeps its rows, and fetched
        /// rows are added to or merged with them depending on the table's key.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int Fill(AdressenDataSet.AdresseDataTable dataTable) {
            // The adapter has no fixed select, so the query command is attached before each load.
            // This is also how a transaction or connection set on CommandCollection reaches the
            // fill.
            this.Adapter.SelectCommand = this.CommandCollection[0];
            // Clearing first makes the result reflect the database only. Without it, rows deleted
            // in the database since an earlier fill would stay in the table.
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            // The adapter opens the connection itself if it is closed and closes it again
            // afterwards, so Fill needs no state handling of its own.
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
        
        /// <summary>
        /// Like Fill, but it creates and returns a new table, so ClearBeforeFill has no effect, and
        /// the count of loaded rows is discarded.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Select, true)]
        public virtual AdressenDataSet.AdresseDataTable GetData() {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            AdressenDataSet.AdresseDataTable dataTable = new AdressenDataSet.AdresseDataTable();
            this.Adapter.Fill(dataTable);
            return dataTable;
        }
        
        /// <summary>
        /// The adapter walks the table's rows and runs the insert, update or delete command by row
        /// state, binding parameters from each row's columns. It returns the count of rows written.
        /// Because update and delete match every original value, a row that affects zero rows makes
        /// the adapter raise a concurrency exception unless the adapter is set to continue on
        /// errors.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(AdressenDataSet.AdresseDataTable dataTable) {
            return this.Adapter.Update(dataTable);
        }
        
        /// <summary>
        /// Same as the table overload, but the adapter looks up the data set table named "Adresse",
        /// the name that the table mapping points to.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(AdressenDataSet dataSet) {
            return this.Adapter.Update(dataSet, "Adresse");
        }

        /// <summary>
        /// Wraps the single row in an array so the adapter's row-array update applies. A row whose
        /// state is unchanged writes nothing and counts zero.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow dataRow) {
            return this.Adapter.Update(new global::System.Data.DataRow[] {
                        dataRow});
        }
        
        /// <summary>
        /// Only the given rows are written, each by its own row state. Rows of other states in the
        /// same table are left pending.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow[] dataRows) {
            return this.Adapter.Update(dataRows);
        }
        
        /// <summary>
        /// Deletes by explicit original values instead of a DataRow and returns the number of rows
        /// removed. Zero means no row matched all values, so the row is gone or was changed since
        /// it was read. Each value goes into the delete command's parameter by fixed index,
        /// matching the order set up in InitAdapter.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        public virtual int Delete(long Original_ID_adresse, string Original_Bezeichnung, string Original_Ansprechpartner_vorname, string Original_Ansprechpartner_nachname, string Original_Strasse, int Original_Postleitzahl, string Original_Ort, string Original_Hausnummer, string Original_Ansprechpartner_anrede) {
            ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[0])).Value = ((long)(Original_ID_adresse));
            // Columns compared with plain equality cannot be matched against null, so null for one
            // of them is refused with ArgumentNullException before anything runs. Parameters set
            // before the throw keep their values on the shared command until they are next
            // overwritten.
            if ((Original_Bezeichnung == null)) {
                throw new global::System.ArgumentNullException("Original_Bezeichnung");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[1])).Value = ((string)(Original_Bezeichnung));
            }
            // Nullable columns set a flag and a value. For null, the flag 1 and the value DBNull
            // select rows whose column IS NULL; for "Anna", the flag 0 and the value "Anna" select
            // rows equal to "Anna".
            if ((Original_Ansprechpartner_vorname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[2])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[3])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[2])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[3])).Value = ((string)(Original_Ansprechpartner_vorname));
            }
            if ((Original_Ansprechpartner_nachname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[4])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[5])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[4])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[5])).Value = ((string)(Original_Ansprechpartner_nachname));
            }
            if ((Original_Strasse == null)) {
                throw new global::System.ArgumentNullException("Original_Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[6])).Value = ((string)(Original_Strasse));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[7])).Value = ((int)(Original_Postleitzahl));
            if ((Original_Ort == null)) {
                throw new global::System.ArgumentNullException("Original_Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[8])).Value = ((string)(Original_Ort));
            }
            if ((Original_Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Original_Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[9])).Value = ((string)(Original_Hausnummer));
            }
            if ((Original_Ansprechpartner_anrede == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[10])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[11])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[10])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.DeleteCommand.Parameters[11])).Value = ((string)(Original_Ansprechpartner_anrede));
            }
            // The state is saved before opening so the finally block can restore it. A connection
            // that a caller opened, for example to run a transaction across several calls, stays
            // open afterwards.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.DeleteCommand.Connection.State;
            // Open is tested as a bit of the state flags, so only a connection without that bit is
            // opened here.
            if (((this.Adapter.DeleteCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.DeleteCommand.Connection.Open();
            }
            int returnValue;
            // ExecuteNonQuery returns the number of rows the DELETE removed, which is at most the
            // number of rows matching all original values.
            try {
                returnValue = this.Adapter.DeleteCommand.ExecuteNonQuery();
            }
            finally {
                // Only a connection that was closed on entry is closed again, and the finally
                // block does this even when the command throws.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.DeleteCommand.Connection.Close();
                }
            }
            return returnValue;
        }
        
        /// <summary>
        /// Inserts one Adresse row from explicit values and returns the number of rows inserted. No
        /// ID is passed, since the INSERT leaves ID_adresse to the database. Values go to the
        /// insert command's parameters 0 to 7 in column order.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(string Bezeichnung, string Ansprechpartner_vorname, string Ansprechpartner_nachname, string Strasse, int Postleitzahl, string Ort, string Hausnummer, string Ansprechpartner_anrede) {
            // Bezeichnung, Strasse, Ort and Hausnummer are refused when null with
            // ArgumentNullException, before any database access.
            if ((Bezeichnung == null)) {
                throw new global::System.ArgumentNullException("Bezeichnung");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[0])).Value = ((string)(Bezeichnung));
            }
            // Nullable columns need no flag on insert: null is sent as DBNull so the column is
            // stored as NULL.
            if ((Ansprechpartner_vorname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[1])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[1])).Value = ((string)(Ansprechpartner_vorname));
            }
            if ((Ansprechpartner_nachname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[2])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[2])).Value = ((string)(Ansprechpartner_nachname));
            }
            if ((Strasse == null)) {
                throw new global::System.ArgumentNullException("Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[3])).Value = ((string)(Strasse));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[4])).Value = ((int)(Postleitzahl));
            if ((Ort == null)) {
                throw new global::System.ArgumentNullException("Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[5])).Value = ((string)(Ort));
            }
            if ((Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[6])).Value = ((string)(Hausnummer));
            }
            if ((Ansprechpartner_anrede == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[7])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.InsertCommand.Parameters[7])).Value = ((string)(Ansprechpartner_anrede));
            }
            // Same connection handling as Delete: it opens only if not already open and closes in
            // finally only if it was closed on entry.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
        
        /// <summary>
        /// Updates one row chosen by its full set of original values and writes the new values,
        /// including a possibly new ID_adresse. It returns the number of rows changed, and zero
        /// means the row no longer held the original values or no longer exists. Parameters 0 to 8
        /// take the new values and 9 to 20 the originals with their null flags.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(long ID_adresse, string Bezeichnung, string Ansprechpartner_vorname, string Ansprechpartner_nachname, string Strasse, int Postleitzahl, string Ort, string Hausnummer, string Ansprechpartner_anrede, long Original_ID_adresse, string Original_Bezeichnung, string Original_Ansprechpartner_vorname, string Original_Ansprechpartner_nachname, string Original_Strasse, int Original_Postleitzahl, string Original_Ort, string Original_Hausnummer, string Original_Ansprechpartner_anrede) {
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[0])).Value = ((long)(ID_adresse));
            // A null new value for a required column throws before anything is sent, as do the
            // null checks that follow for the originals.
            if ((Bezeichnung == null)) {
                throw new global::System.ArgumentNullException("Bezeichnung");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[1])).Value = ((string)(Bezeichnung));
            }
            // A null new vorname, nachname or anrede is written as NULL; these columns need no
            // flag in the SET part.
            if ((Ansprechpartner_vorname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[2])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[2])).Value = ((string)(Ansprechpartner_vorname));
            }
            if ((Ansprechpartner_nachname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[3])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[3])).Value = ((string)(Ansprechpartner_nachname));
            }
            if ((Strasse == null)) {
                throw new global::System.ArgumentNullException("Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[4])).Value = ((string)(Strasse));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[5])).Value = ((int)(Postleitzahl));
            if ((Ort == null)) {
                throw new global::System.ArgumentNullException("Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[6])).Value = ((string)(Ort));
            }
            if ((Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[7])).Value = ((string)(Hausnummer));
            }
            if ((Ansprechpartner_anrede == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[8])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[8])).Value = ((string)(Ansprechpartner_anrede));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[9])).Value = ((long)(Original_ID_adresse));
            // The original values from here on fill the WHERE part at indexes 9 to 20, so each
            // must equal what the caller last read, or the update matches nothing.
            if ((Original_Bezeichnung == null)) {
                throw new global::System.ArgumentNullException("Original_Bezeichnung");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[10])).Value = ((string)(Original_Bezeichnung));
            }
            // The same flag pair as in Delete. An original vorname of null sets index 11 to 1 and
            // index 12 to DBNull, so only a row whose vorname is still NULL matches.
            if ((Original_Ansprechpartner_vorname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[11])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[12])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[11])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[12])).Value = ((string)(Original_Ansprechpartner_vorname));
            }
            if ((Original_Ansprechpartner_nachname == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[13])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[14])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[13])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[14])).Value = ((string)(Original_Ansprechpartner_nachname));
            }
            if ((Original_Strasse == null)) {
                throw new global::System.ArgumentNullException("Original_Strasse");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[15])).Value = ((string)(Original_Strasse));
            }
            ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[16])).Value = ((int)(Original_Postleitzahl));
            if ((Original_Ort == null)) {
                throw new global::System.ArgumentNullException("Original_Ort");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[17])).Value = ((string)(Original_Ort));
            }
            if ((Original_Hausnummer == null)) {
                throw new global::System.ArgumentNullException("Original_Hausnummer");
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[18])).Value = ((string)(Original_Hausnummer));
            }
            if ((Original_Ansprechpartner_anrede == null)) {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[19])).Value = ((object)(1));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[20])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[19])).Value = ((object)(0));
                ((global::System.Data.Common.DbParameter)(this.Adapter.UpdateCommand.Parameters[20])).Value = ((string)(Original_Ansprechpartner_anrede));
            }
            // Same connection handling as Delete and Insert, so a caller's open connection and
            // transaction are left untouched.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            return returnValue;
        }
        
        /// <summary>
        /// An overload for callers who do not change the key. It takes no new ID and reuses the
        /// original ID as the new one.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(string Bezeichnung, string Ansprechpartner_vorname, string Ansprechpartner_nachname, string Strasse, int Postleitzahl, string Ort, string Hausnummer, string Ansprechpartner_anrede, long Original_ID_adresse, string Original_Bezeichnung, string Original_Ansprechpartner_vorname, string Original_Ansprechpartner_nachname, string Original_Strasse, int Original_Postleitzahl, string Original_Ort, string Original_Hausnummer, string Original_Ansprechpartner_anrede) {
            // Original_ID_adresse is passed twice, as the new ID and as the original, so the SET
            // writes the same ID back and only the other columns change. For example, original ID
            // 7 gives SET ID_adresse = 7 WHERE ID_adresse = 7.
            return this.Update(Original_ID_adresse, Bezeichnung, Ansprechpartner_vorname, Ansprechpartner_nachname, Strasse, Postleitzahl, Ort, Hausnummer, Ansprechpartner_anrede, Original_ID_adresse, Original_Bezeichnung, Original_Ansprechpartner_vorname, Original_Ansprechpartner_nachname, Original_Strasse, Original_Postleitzahl, Original_Ort, Original_Hausnummer, Original_Ansprechpartner_anrede);
        }
    }
}

#pragma warning restore 1591
