/*
 * Reads the Info table's DatabaseVersion column from the SQLite database into a new typed
 * InfoDataTable. The adapter, the connection and the single select command are each built lazily
 * on first access, so constructing the component does not touch the database. GetData is the only
 * public entry point and brings all three together when it runs. Nothing here writes: there is no
 * insert, update or delete command and no transaction property.
 */
namespace Baustellensicherung.BaustellensicherungDataSetTableAdapters {
    
    
    /// <summary>
    ///Represents the connection and command used to retrieve data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public class InfoTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// Created on the first read of Adapter with no commands attached; only its SelectCommand
        /// is ever set, and GetData sets it.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteDataAdapter _adapter;
        
        /// <summary>
        /// Null until the Connection getter or setter runs; once set, it is shared by the command
        /// in _commandCollection.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteConnection _connection;
        
        /// <summary>
        /// Holds exactly one command, the select at index 0, built on the first read of
        /// CommandCollection.
        /// </summary>
        private global::Devart.Data.SQLite.SQLiteCommand[] _commandCollection;
        
        /// <summary>
        /// Plain lazy creation: this adapter only reads, so no insert, update or delete command
        /// needs wiring, and GetData attaches the select command just before each fill.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        protected internal global::Devart.Data.SQLite.SQLiteDataAdapter Adapter {
            get {
                if ((this._adapter == null)) {
                    this._adapter = new global::Devart.Data.SQLite.SQLiteDataAdapter();
                }
                return this._adapter;
            }
        }
        
        /// <summary>
        /// The first read creates a connection from the settings. Assigning a connection rewires
        /// the select command to it.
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
            // _connection is assigned before CommandCollection is read, so a command collection
            // that does not exist yet is built inside the loop condition already bound to the new
            // value; the loop then only assigns it again.
            set {
                this._connection = value;
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    if ((this.CommandCollection[i] != null)) {
                        this.CommandCollection[i].Connection = value;
                    }
                }
            }
        }
        
        /// <summary>
        /// Reading this property is what builds the command. Both GetData and the Connection setter
        /// rely on that.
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
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitConnection() {
            // The connection string is taken from the application settings when Connection is
            // first read without an assigned value. Changing the setting afterwards does not
            // affect a connection that already exists.
            this._connection = new global::Devart.Data.SQLite.SQLiteConnection();
            this._connection.ConnectionString = global::Baustellensicherung.Properties.Settings.Default.BaustellensicherungConnectionString;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitCommandCollection() {
            this._commandCollection = new global::Devart.Data.SQLite.SQLiteCommand[1];
            this._commandCollection[0] = new global::Devart.Data.SQLite.SQLiteCommand();
            // Reading the Connection property rather than the field creates the default connection
            // if none was assigned, so the command is never built without one.
            this._commandCollection[0].Connection = this.Connection;
            this._commandCollection[0].CommandText = "SELECT DatabaseVersion FROM \"main\".Info";
            this._commandCollection[0].CommandType = global::System.Data.CommandType.Text;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Select, true)]
        public virtual BaustellensicherungDataSet.InfoDataTable GetData() {
            // Assigned on every call, so GetData also works on a fresh adapter whose SelectCommand
            // is still null.
            this.Adapter.SelectCommand = this.CommandCollection[0];
            // A new table on each call: earlier results are never cleared or merged, and the
            // caller owns what is returned.
            BaustellensicherungDataSet.InfoDataTable dataTable = new BaustellensicherungDataSet.InfoDataTable();
            // DbDataAdapter.Fill opens a closed connection itself and closes it again afterwards.
            // An empty Info table yields an empty but valid DataTable.
            this.Adapter.Fill(dataTable);
            return dataTable;
        }
    }
}
