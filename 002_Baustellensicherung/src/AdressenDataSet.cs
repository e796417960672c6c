/*
 * Holds the address data in memory as two typed tables, one for authorities with a named contact
 * person and one for applicants with a logo stored as bytes plus its height. The set's constructor
 * adds both tables, and the two properties find them again by table name, so each table's
 * TableName must match the string its property looks up. Each table builds its columns and primary
 * key in its own constructor and hands out its own row class, whose ID property reads the key back
 * as a long.
 */
namespace Baustellensicherung {
    
    
    /// <summary>
    /// Typed DataSet of the address database (Adressen.db): the authorities (Adresse) and the
    /// applicants (Antragsteller). The adapters in AdressenDataSetTableAdapters fill and save it.
    /// </summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    public partial class AdressenDataSet : global::System.Data.DataSet {
        
        /// <summary>
        /// Both tables are created and added here, so a new instance is ready to be filled with no
        /// further setup. No relations are added, so Adresse and Antragsteller rows are not linked
        /// in memory.
        /// </summary>
        public AdressenDataSet() {
            this.DataSetName = "AdressenDataSet";
            this.Tables.Add(new AdresseDataTable());
            this.Tables.Add(new AntragstellerDataTable());
        }
        
        public AdresseDataTable Adresse {
            get {
                // The table is looked up by name. If no table named Adresse were in the set, the
                // indexer gives null and the cast passes it on, so the property would return null
                // rather than throw.
                return ((AdresseDataTable)(this.Tables["Adresse"]));
            }
        }
        
        public AntragstellerDataTable Antragsteller {
            get {
                return ((AntragstellerDataTable)(this.Tables["Antragsteller"]));
            }
        }
        
        public partial class AdresseDataTable : global::System.Data.TypedTableBase<AdresseRow> {
            
            public AdresseDataTable() {
                this.TableName = "Adresse";
                // New rows get negative keys until the database gives them theirs.
                global::System.Data.DataColumn id = this.Columns.Add("ID_adresse", typeof(long));
                id.AutoIncrement = true;
                // With seed -1 and step -1, the first row added in memory gets -1, the second -2,
                // and so on downward.
                id.AutoIncrementSeed = -1;
                id.AutoIncrementStep = -1;
                this.Columns.Add("Bezeichnung", typeof(string));
                this.Columns.Add("Ansprechpartner_vorname", typeof(string));
                this.Columns.Add("Ansprechpartner_nachname", typeof(string));
                this.Columns.Add("Strasse", typeof(string));
                this.Columns.Add("Postleitzahl", typeof(int));
                this.Columns.Add("Ort", typeof(string));
                this.Columns.Add("Hausnummer", typeof(string));
                this.Columns.Add("Ansprechpartner_anrede", typeof(string));
                // As primary key, ID_adresse lets Rows.Find locate a row by its ID. Adding a
                // second row with an ID that is already present fails with a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { id };
            }
            
            /// <summary>
            /// CreateInstance, NewRowFromBuilder and GetRowType make cloning and row creation
            /// produce AdresseDataTable and AdresseRow instead of plain types. Casts to AdresseRow
            /// elsewhere depend on this.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() {
                return new AdresseDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new AdresseRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(AdresseRow);
            }
        }
        
        public partial class AntragstellerDataTable : global::System.Data.TypedTableBase<AntragstellerRow> {
            
            public AntragstellerDataTable() {
                this.TableName = "Antragsteller";
                // Counts downward in the same way as Adresse: two applicants added before saving
                // get -1 and -2.
                global::System.Data.DataColumn id = this.Columns.Add("ID_antragsteller", typeof(long));
                id.AutoIncrement = true;
                id.AutoIncrementSeed = -1;
                id.AutoIncrementStep = -1;
                this.Columns.Add("Vorname", typeof(string));
                this.Columns.Add("Nachname", typeof(string));
                this.Columns.Add("Firma", typeof(string));
                this.Columns.Add("Strasse", typeof(string));
                this.Columns.Add("Hausnummer", typeof(string));
                this.Columns.Add("Postleitzahl", typeof(int));
                this.Columns.Add("Ort", typeof(string));
                this.Columns.Add("Logo", typeof(byte[]));
                this.Columns.Add("Logo_hoehe", typeof(double));
                // The key gives the same lookup and duplicate check as in Adresse.
                this.PrimaryKey = new global::System.Data.DataColumn[] { id };
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new AntragstellerDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new AntragstellerRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(AntragstellerRow);
            }
        }
        
        public partial class AdresseRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Rows are produced by the table's NewRowFromBuilder through NewRow or Fill, not by
            /// calling this constructor directly.
            /// </summary>
            internal AdresseRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long ID_adresse {
                get {
                    // The value is unboxed to long. A DBNull here would throw
                    // InvalidCastException, which the auto-increment key prevents for rows created
                    // in memory.
                    return ((long)(this["ID_adresse"]));
                }
            }
        }
        
        public partial class AntragstellerRow : global::System.Data.DataRow {
            
            internal AntragstellerRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long ID_antragsteller {
                get {
                    // Unboxes like AdresseRow.ID_adresse; new rows hold their negative placeholder
                    // value until a real key is written back.
                    return ((long)(this["ID_antragsteller"]));
                }
            }
        }
    }
}
