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
    public class TextbausteinEingabeTableAdapter : global::System.ComponentModel.Component {
        
        private global::Devart.Data.SQLite.SQLiteDataAdapter _adapter;

        private global::Devart.Data.SQLite.SQLiteConnection _connection;

        private global::System.Data.Common.DbTransaction _transaction;

        private global::Devart.Data.SQLite.SQLiteCommand[] _commandCollection;

        private bool _clearBeforeFill;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public TextbausteinEingabeTableAdapter() {
            this.ClearBeforeFill = true;
        }
        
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
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        internal global::Devart.Data.SQLite.SQLiteConnection Connection {
            get {
                if ((this._connection == null)) {
                    this.InitConnection();
                }
                return this._connection;
            }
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
                        ((global::Devart.Data.SQLite.SQLiteCommand)(this.CommandCollection[i])).Connection = value;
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
                this._transaction = value;
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    ((global::System.Data.Common.DbCommand)(this.CommandCollection[i])).Transaction = this._transaction;
                }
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
            this._adapter = new global::Devart.Data.SQLite.SQLiteDataAdapter();
            global::System.Data.Common.DataTableMapping tableMapping = new global::System.Data.Common.DataTableMapping();
            tableMapping.SourceTable = "Table";
            tableMapping.DataSetTable = "TextbausteinEingabe";
            tableMapping.ColumnMappings.Add("ID_textbaustein_eingabe", "ID_textbaustein_eingabe");
            tableMapping.ColumnMappings.Add("FID_textbaustein", "FID_textbaustein");
            tableMapping.ColumnMappings.Add("Typ", "Typ");
            tableMapping.ColumnMappings.Add("Text", "Text");
            tableMapping.ColumnMappings.Add("Reigenfolge_gesamt", "Reigenfolge_gesamt");
            tableMapping.ColumnMappings.Add("Reihenfolge", "Reihenfolge");
            tableMapping.ColumnMappings.Add("Erklaeung", "Erklaeung");
            this._adapter.TableMappings.Add(tableMapping);
            this._adapter.DeleteCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.DeleteCommand.Connection = this.Connection;
            this._adapter.DeleteCommand.CommandText = "DELETE FROM \"main\".\"TextbausteinEingabe\" WHERE ((\"ID_textbaustein_eingabe\" = " +
                ":Original_ID_textbaustein_eingabe) AND (\"FID_textbaustein\" = :Original_FID_te" +
                "xtbaustein) AND (\"Typ\" = :Original_Typ) AND (\"Text\" = :Original_Text) AND (\"R" +
                "eigenfolge_gesamt\" = :Original_Reigenfolge_gesamt) AND (\"Reihenfolge\" = :Origi" +
                "nal_Reihenfolge) AND (\"Erklaeung\" = :Original_Erklaeung))";
            this._adapter.DeleteCommand.CommandType = global::System.Data.CommandType.Text;
            global::Devart.Data.SQLite.SQLiteParameter sqliteParameter;
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_ID_textbaustein_eingabe";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "ID_textbaustein_eingabe";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_FID_textbaustein";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "FID_textbaustein";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Typ";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Typ";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Text";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Text";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Reigenfolge_gesamt";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reigenfolge_gesamt";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Reihenfolge";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reihenfolge";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Erklaeung";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Erklaeung";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.DeleteCommand.Parameters.Add(sqliteParameter);
            this._adapter.InsertCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.InsertCommand.Connection = this.Connection;
            this._adapter.InsertCommand.CommandText = "INSERT INTO \"main\".\"TextbausteinEingabe\" (\"ID_textbaustein_eingabe\", \"FID_text" +
                "baustein\", \"Typ\", \"Text\", \"Reigenfolge_gesamt\", \"Reihenfolge\", \"Erklaeung\"" +
                ") VALUES (:ID_textbaustein_eingabe, :FID_textbaustein, :Typ, :Text, :Reigenfol" +
                "ge_gesamt, :Reihenfolge, :Erklaeung)";
            this._adapter.InsertCommand.CommandType = global::System.Data.CommandType.Text;
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "ID_textbaustein_eingabe";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "ID_textbaustein_eingabe";
            this._adapter.InsertCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "FID_textbaustein";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "FID_textbaustein";
            this._adapter.InsertCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Typ";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Typ";
            this._adapter.InsertCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Text";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Text";
            this._adapter.InsertCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Reigenfolge_gesamt";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reigenfolge_gesamt";
            this._adapter.InsertCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Reihenfolge";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reihenfolge";
            this._adapter.InsertCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Erklaeung";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Erklaeung";
            this._adapter.InsertCommand.Parameters.Add(sqliteParameter);
            this._adapter.UpdateCommand = new global::Devart.Data.SQLite.SQLiteCommand();
            this._adapter.UpdateCommand.Connection = this.Connection;
            this._adapter.UpdateCommand.CommandText = @"UPDATE ""main"".""TextbausteinEingabe"" SET ""ID_textbaustein_eingabe"" = :ID_textbaustein_eingabe, ""FID_textbaustein"" = :FID_textbaustein, ""Typ"" = :Typ, ""Text"" = :Text, ""Reigenfolge_gesamt"" = :Reigenfolge_gesamt, ""Reihenfolge"" = :Reihenfolge, ""Erklaeung"" = :Erklaeung WHERE ((""ID_textbaustein_eingabe"" = :Original_ID_textbaustein_eingabe) AND (""FID_textbaustein"" = :Original_FID_textbaustein) AND (""Typ"" = :Original_Typ) AND (""Text"" = :Original_Text) AND (""Reigenfolge_gesamt"" = :Original_Reigenfolge_gesamt) AND (""Reihenfolge"" = :Original_Reihenfolge) AND (""Erklaeung"" = :Original_Erklaeung))";
            this._adapter.UpdateCommand.CommandType = global::System.Data.CommandType.Text;
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "ID_textbaustein_eingabe";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "ID_textbaustein_eingabe";
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "FID_textbaustein";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "FID_textbaustein";
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Typ";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Typ";
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Text";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Text";
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Reigenfolge_gesamt";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reigenfolge_gesamt";
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Reihenfolge";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reihenfolge";
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Erklaeung";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Erklaeung";
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_ID_textbaustein_eingabe";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "ID_textbaustein_eingabe";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_FID_textbaustein";
            sqliteParameter.DbType = global::System.Data.DbType.Int64;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Integer;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "FID_textbaustein";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Typ";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Typ";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Text";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Text";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Reigenfolge_gesamt";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reigenfolge_gesamt";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Reihenfolge";
            sqliteParameter.DbType = global::System.Data.DbType.Int32;
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.NVarChar;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Reihenfolge";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
            sqliteParameter = new global::Devart.Data.SQLite.SQLiteParameter();
            sqliteParameter.ParameterName = "Original_Erklaeung";
            sqliteParameter.SQLiteType = global::Devart.Data.SQLite.SQLiteType.Text;
            sqliteParameter.IsNullable = true;
            sqliteParameter.SourceColumn = "Erklaeung";
            sqliteParameter.SourceVersion = global::System.Data.DataRowVersion.Original;
            this._adapter.UpdateCommand.Parameters.Add(sqliteParameter);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitConnection() {
            this._connection = new global::Devart.Data.SQLite.SQLiteConnection();
            this._connection.ConnectionString = global::Baustellensicherung.Properties.Settings.Default.BaustellensicherungConnectionString;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitCommandCollection() {
            this._commandCollection = new global::Devart.Data.SQLite.SQLiteCommand[1];
            this._commandCollection[0] = new global::Devart.Data.SQLite.SQLiteCommand();
            this._commandCollection[0].Connection = this.Connection;
            this._commandCollection[0].CommandText = "SELECT ID_textbaustein_eingabe, FID_textbaustein, Typ, Text, Reigenfolge_gesamt, " +
                "Reihenfolge, Erklaeung FROM \"main\".TextbausteinEingabe";
            this._commandCollection[0].CommandType = global::System.Data.CommandType.Text;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int Fill(BaustellensicherungDataSet.TextbausteinEingabeDataTable dataTable) {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Select, true)]
        public virtual BaustellensicherungDataSet.TextbausteinEingabeDataTable GetData() {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            BaustellensicherungDataSet.TextbausteinEingabeDataTable dataTable = new BaustellensicherungDataSet.TextbausteinEingabeDataTable();
            this.Adapter.Fill(dataTable);
            return dataTable;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(BaustellensicherungDataSet.TextbausteinEingabeDataTable dataTable) {
            return this.Adapter.Update(dataTable);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(BaustellensicherungDataSet dataSet) {
            return this.Adapter.Update(dataSet, "TextbausteinEingabe");
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow dataRow) {
            return this.Adapter.Update(new global::System.Data.DataRow[] {
                        dataRow});
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow[] dataRows) {
            return this.Adapter.Update(dataRows);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        public virtual int Delete(long Original_ID_textbaustein_eingabe, long Original_FID_textbaustein, int Original_Typ, string Original_Text, int Original_Reigenfolge_gesamt, int Original_Reihenfolge, string Original_Erklaeung) {
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.DeleteCommand.Parameters[0])).Value = ((long)(Original_ID_textbaustein_eingabe));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.DeleteCommand.Parameters[1])).Value = ((long)(Original_FID_textbaustein));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.DeleteCommand.Parameters[2])).Value = ((int)(Original_Typ));
            if ((Original_Text == null)) {
                throw new global::System.ArgumentNullException("Original_Text");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.DeleteCommand.Parameters[3])).Value = ((string)(Original_Text));
            }
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.DeleteCommand.Parameters[4])).Value = ((int)(Original_Reigenfolge_gesamt));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.DeleteCommand.Parameters[5])).Value = ((int)(Original_Reihenfolge));
            if ((Original_Erklaeung == null)) {
                throw new global::System.ArgumentNullException("Original_Erklaeung");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.DeleteCommand.Parameters[6])).Value = ((string)(Original_Erklaeung));
            }
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.DeleteCommand.Connection.State;
            if (((this.Adapter.DeleteCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.DeleteCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.DeleteCommand.ExecuteNonQuery();
            }
            finally {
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
        public virtual int Insert(long ID_textbaustein_eingabe, long FID_textbaustein, int Typ, string Text, int Reigenfolge_gesamt, int Reihenfolge, string Erklaeung) {
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.InsertCommand.Parameters[0])).Value = ((long)(ID_textbaustein_eingabe));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.InsertCommand.Parameters[1])).Value = ((long)(FID_textbaustein));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.InsertCommand.Parameters[2])).Value = ((int)(Typ));
            if ((Text == null)) {
                throw new global::System.ArgumentNullException("Text");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.InsertCommand.Parameters[3])).Value = ((string)(Text));
            }
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.InsertCommand.Parameters[4])).Value = ((int)(Reigenfolge_gesamt));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.InsertCommand.Parameters[5])).Value = ((int)(Reihenfolge));
            if ((Erklaeung == null)) {
                throw new global::System.ArgumentNullException("Erklaeung");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.InsertCommand.Parameters[6])).Value = ((string)(Erklaeung));
            }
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
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(long ID_textbaustein_eingabe, long FID_textbaustein, int Typ, string Text, int Reigenfolge_gesamt, int Reihenfolge, string Erklaeung, long Original_ID_textbaustein_eingabe, long Original_FID_textbaustein, int Original_Typ, string Original_Text, int Original_Reigenfolge_gesamt, int Original_Reihenfolge, string Original_Erklaeung) {
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[0])).Value = ((long)(ID_textbaustein_eingabe));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[1])).Value = ((long)(FID_textbaustein));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[2])).Value = ((int)(Typ));
            if ((Text == null)) {
                throw new global::System.ArgumentNullException("Text");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[3])).Value = ((string)(Text));
            }
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[4])).Value = ((int)(Reigenfolge_gesamt));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[5])).Value = ((int)(Reihenfolge));
            if ((Erklaeung == null)) {
                throw new global::System.ArgumentNullException("Erklaeung");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[6])).Value = ((string)(Erklaeung));
            }
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[7])).Value = ((long)(Original_ID_textbaustein_eingabe));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[8])).Value = ((long)(Original_FID_textbaustein));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[9])).Value = ((int)(Original_Typ));
            if ((Original_Text == null)) {
                throw new global::System.ArgumentNullException("Original_Text");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[10])).Value = ((string)(Original_Text));
            }
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[11])).Value = ((int)(Original_Reigenfolge_gesamt));
            ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[12])).Value = ((int)(Original_Reihenfolge));
            if ((Original_Erklaeung == null)) {
                throw new global::System.ArgumentNullException("Original_Erklaeung");
            }
            else {
                ((global::Devart.Data.SQLite.SQLiteParameter)(this.Adapter.UpdateCommand.Parameters[13])).Value = ((string)(Original_Erklaeung));
            }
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
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(long FID_textbaustein, int Typ, string Text, int Reigenfolge_gesamt, int Reihenfolge, string Erklaeung, long Original_ID_textbaustein_eingabe, long Original_FID_textbaustein, int Original_Typ, string Original_Text, int Original_Reigenfolge_gesamt, int Original_Reihenfolge, string Original_Erklaeung) {
            return this.Update(Original_ID_textbaustein_eingabe, FID_textbaustein, Typ, Text, Reigenfolge_gesamt, Reihenfolge, Erklaeung, Original_ID_textbaustein_eingabe, Original_FID_textbaustein, Original_Typ, Original_Text, Original_Reigenfolge_gesamt, Original_Reihenfolge, Original_Erklaeung);
        }
    }
}
#pragma warning restore 1591
