/*
 * Declares a typed DataSet with two tables built in code: PLZ, with an int PLZ column and a string
 * Ort column, and Info, with an int DatabaseVersion column. Each table overrides CreateInstance,
 * NewRowFromBuilder and GetRowType, so copies and new rows keep the typed classes. The read-only
 * properties of PLZRow and InfoRow then cast the raw column values.
 */
namespace Baustellensicherung {
    
    
    /// <summary>
    /// Typed DataSet of the postcode database (PLZ.db): postcodes with their towns (PLZ) and the
    /// database version (Info). A postcode may stand for several towns and a town for several postcodes.
    /// </summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    public partial class PLZDataSet : global::System.Data.DataSet {
        
        public PLZDataSet() {
            this.DataSetName = "PLZDataSet";
            this.Tables.Add(new PLZDataTable());
            this.Tables.Add(new InfoDataTable());
        }
        
        public PLZDataTable PLZ {
            get {
                // The lookup is by name, so it depends on PLZDataTable setting TableName to
                // exactly "PLZ"; if the names differed, the lookup would give null.
                return ((PLZDataTable)(this.Tables["PLZ"]));
            }
        }
        
        public InfoDataTable Info {
            get {
                return ((InfoDataTable)(this.Tables["Info"]));
            }
        }
        
        public partial class PLZDataTable : global::System.Data.TypedTableBase<PLZRow> {
            
            public PLZDataTable() {
                this.TableName = "PLZ";
                this.Columns.Add("PLZ", typeof(int));
                this.Columns.Add("Ort", typeof(string));
            }
            
            /// <summary>
            /// DataTable.Clone and Copy create the new table through this method, so a copy stays a
            /// PLZDataTable.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() {
                return new PLZDataTable();
            }
            
            /// <summary>
            /// Every new or filled row is created here, which is why rows of this table can be used
            /// as PLZRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new PLZRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(PLZRow);
            }
        }
        
        public partial class InfoDataTable : global::System.Data.TypedTableBase<InfoRow> {
            
            public InfoDataTable() {
                this.TableName = "Info";
                this.Columns.Add("DatabaseVersion", typeof(int));
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new InfoDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new InfoRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(InfoRow);
            }
        }
        
        public partial class PLZRow : global::System.Data.DataRow {
            
            internal PLZRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int PLZ {
                get {
                    // No DBNull check is made, so a null cell makes this cast throw.
                    return ((int)(this["PLZ"]));
                }
            }
            
            public string Ort {
                get {
                    // A DBNull cell throws here too, since DBNull cannot be cast to string.
                    return ((string)(this["Ort"]));
                }
            }
        }
        
        public partial class InfoRow : global::System.Data.DataRow {
            
            internal InfoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int DatabaseVersion {
                get {
                    // As with PLZRow, a DBNull value makes the cast throw.
                    return ((int)(this["DatabaseVersion"]));
                }
            }
        }
    }
}
