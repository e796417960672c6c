/*
 * Mirrors seven database tables as typed in-memory tables, each with the columns its constructor
 * adds, and defines row classes that read those columns by name. The plan, footnote, text block
 * and input tables have single long keys. The two link tables only pair foreign keys and have no
 * key of their own. Two relations join a text block's ID_textbescheid to the FID_textbaustein of
 * its inputs and of its plan links. TextbausteinRow turns these relations into typed child-row
 * arrays.
 */
namespace Baustellensicherung {
    
    
    /// <summary>
    /// Typed DataSet of the ABS database (Baustellensicherung.db): the plans (Regelplan, whose
    /// ID_regelplan is the value of SydeLio.Regelplan), the footnotes and their plans, the text blocks
    /// of the application with their inputs and plans, and the database version (Info). The relations
    /// carry no constraints, so each table can be filled on its own.
    /// </summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    public partial class BaustellensicherungDataSet : global::System.Data.DataSet {
        
        /// <summary>
        /// The tables are added before the relations, because the relation constructors below reach
        /// the tables through properties that look them up by name. In the reverse order, those
        /// lookups would return null.
        /// </summary>
        public BaustellensicherungDataSet() {
            this.DataSetName = "BaustellensicherungDataSet";
            this.Tables.Add(new InfoDataTable());
            this.Tables.Add(new RegelplanDataTable());
            this.Tables.Add(new FussnoteDataTable());
            this.Tables.Add(new Fussnote_RegelplanDataTable());
            this.Tables.Add(new TextbausteinDataTable());
            this.Tables.Add(new TextbausteinEingabeDataTable());
            this.Tables.Add(new Regelplan_TextbausteinDataTable());
            // The parent column comes first and the child column second. Because no foreign-key
            // constraint is created, an input whose FID_textbaustein matches no text block is kept
            // and simply has no parent.
            this.Relations.Add(new global::System.Data.DataRelation("FK_Textbaustein_TextbausteinEingabe", this.Textbaustein.Columns["ID_textbescheid"], this.TextbausteinEingabe.Columns["FID_textbaustein"], false));
            // This uses the same parent column as the relation above, so one text block row
            // reaches both its inputs and its plan links.
            this.Relations.Add(new global::System.Data.DataRelation("FK_Textbaustein_Regelplan_Textbaustein", this.Textbaustein.Columns["ID_textbescheid"], this.Regelplan_Textbaustein.Columns["FID_textbaustein"], false));
        }
        
        public InfoDataTable Info {
            get {
                // Like every table property here, this returns null rather than throwing if no
                // table with that name is in the set.
                return ((InfoDataTable)(this.Tables["Info"]));
            }
        }
        
        public RegelplanDataTable Regelplan {
            get {
                return ((RegelplanDataTable)(this.Tables["Regelplan"]));
            }
        }
        
        public FussnoteDataTable Fussnote {
            get {
                return ((FussnoteDataTable)(this.Tables["Fussnote"]));
            }
        }
        
        public Fussnote_RegelplanDataTable Fussnote_Regelplan {
            get {
                return ((Fussnote_RegelplanDataTable)(this.Tables["Fussnote_Regelplan"]));
            }
        }
        
        public TextbausteinDataTable Textbaustein {
            get {
                return ((TextbausteinDataTable)(this.Tables["Textbaustein"]));
            }
        }
        
        public TextbausteinEingabeDataTable TextbausteinEingabe {
            get {
                return ((TextbausteinEingabeDataTable)(this.Tables["TextbausteinEingabe"]));
            }
        }
        
        public Regelplan_TextbausteinDataTable Regelplan_Textbaustein {
            get {
                return ((Regelplan_TextbausteinDataTable)(this.Tables["Regelplan_Textbaustein"]));
            }
        }
        
        public partial class InfoDataTable : global::System.Data.TypedTableBase<InfoRow> {
            
            public InfoDataTable() {
                this.TableName = "Info";
                // Info has one column and no key, so nothing limits how many version rows it
                // holds.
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
        
        public partial class RegelplanDataTable : global::System.Data.TypedTableBase<RegelplanRow> {
            
            public RegelplanDataTable() {
                this.TableName = "Regelplan";
                // Columns.Add returns the new column, which becomes the key directly. There is no
                // auto-increment, so rows added in memory need ID_regelplan set by hand. A missing
                // ID fails with NoNullAllowedException, and a repeated one with
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.Columns.Add("ID_regelplan", typeof(long)) };
                this.Columns.Add("Kuerzel", typeof(string));
                this.Columns.Add("Beschreibung", typeof(string));
                this.Columns.Add("Nummer", typeof(int));
            }
            
            /// <summary>
            /// As in every table here, these three overrides make cloning and row creation produce
            /// this table's own types. The typed accessors and the array casts in the row classes
            /// depend on them.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() {
                return new RegelplanDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new RegelplanRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(RegelplanRow);
            }
        }
        
        public partial class FussnoteDataTable : global::System.Data.TypedTableBase<FussnoteRow> {
            
            public FussnoteDataTable() {
                this.TableName = "Fussnote";
                // The key behaves as in Regelplan: it is set by hand, never null and unique.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.Columns.Add("ID_fussnote", typeof(long)) };
                this.Columns.Add("Kurzbeschreibung", typeof(string));
                this.Columns.Add("Beschreibung", typeof(string));
                // Like every non-key column here, the tooltip size and image columns allow DBNull.
                // FussnoteRow offers Is...Null checks for these three.
                this.Columns.Add("Tooltip_breite", typeof(int));
                this.Columns.Add("Tooltip_hoehe", typeof(int));
                this.Columns.Add("Tooltip_bild", typeof(byte[]));
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new FussnoteDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new FussnoteRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(FussnoteRow);
            }
        }
        
        public partial class Fussnote_RegelplanDataTable : global::System.Data.TypedTableBase<Fussnote_RegelplanRow> {
            
            public Fussnote_RegelplanDataTable() {
                this.TableName = "Fussnote_Regelplan";
                // This is a link table without a key. Each row pairs one footnote with one plan,
                // so footnote 3 shown on plans 1 and 2 takes two rows. Nothing stops the same pair
                // from appearing twice.
                this.Columns.Add("FID_fussnote", typeof(long));
                this.Columns.Add("FID_regelplan", typeof(long));
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new Fussnote_RegelplanDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new Fussnote_RegelplanRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(Fussnote_RegelplanRow);
            }
        }
        
        public partial class TextbausteinDataTable : global::System.Data.TypedTableBase<TextbausteinRow> {
            
            public TextbausteinDataTable() {
                this.TableName = "Textbaustein";
                // The key is named ID_textbescheid, while the other tables call the same value
                // FID_textbaustein. The relations in the set constructor join these two names.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.Columns.Add("ID_textbescheid", typeof(long)) };
                this.Columns.Add("Reihenfolge", typeof(int));
                this.Columns.Add("Titel", typeof(string));
                this.Columns.Add("Text", typeof(string));
                this.Columns.Add("Editierbar", typeof(bool));
                this.Columns.Add("SpecialProperty", typeof(int));
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new TextbausteinDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new TextbausteinRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(TextbausteinRow);
            }
        }
        
        public partial class TextbausteinEingabeDataTable : global::System.Data.TypedTableBase<TextbausteinEingabeRow> {
            
            public TextbausteinEingabeDataTable() {
                this.TableName = "TextbausteinEingabe";
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.Columns.Add("ID_textbaustein_eingabe", typeof(long)) };
                // FID_textbaustein is the child side of FK_Textbaustein_TextbausteinEingabe.
                this.Columns.Add("FID_textbaustein", typeof(long));
                this.Columns.Add("Typ", typeof(int));
                this.Columns.Add("Text", typeof(string));
                // Column names such as Reigenfolge_gesamt and Erklaeung are used verbatim by the
                // row accessors' string lookups, so a name must match in both places or the
                // accessor throws.
                this.Columns.Add("Reigenfolge_gesamt", typeof(int));
                this.Columns.Add("Reihenfolge", typeof(int));
                this.Columns.Add("Erklaeung", typeof(string));
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new TextbausteinEingabeDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new TextbausteinEingabeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(TextbausteinEingabeRow);
            }
        }
        
        public partial class Regelplan_TextbausteinDataTable : global::System.Data.TypedTableBase<Regelplan_TextbausteinRow> {
            
            public Regelplan_TextbausteinDataTable() {
                this.TableName = "Regelplan_Textbaustein";
                // This is a link table like Fussnote_Regelplan. FID_textbaustein is the child side
                // of FK_Textbaustein_Regelplan_Textbaustein.
                this.Columns.Add("FID_regelplan", typeof(long));
                this.Columns.Add("FID_textbaustein", typeof(long));
            }
            
            protected override global::System.Data.DataTable CreateInstance() {
                return new Regelplan_TextbausteinDataTable();
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new Regelplan_TextbausteinRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(Regelplan_TextbausteinRow);
            }
        }
        
        public partial class InfoRow : global::System.Data.DataRow {
            
            internal InfoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int DatabaseVersion {
                get {
                    // The value is unboxed straight to int. A DBNull version would throw
                    // InvalidCastException.
                    return ((int)(this["DatabaseVersion"]));
                }
            }
        }
        
        public partial class RegelplanRow : global::System.Data.DataRow {
            
            internal RegelplanRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long ID_regelplan {
                get {
                    return ((long)(this["ID_regelplan"]));
                }
            }
            
            public string Kuerzel {
                get {
                    // A DBNull Kuerzel would throw InvalidCastException here. Unlike FussnoteRow,
                    // this row has no Is...Null check to call first.
                    return ((string)(this["Kuerzel"]));
                }
            }
            
            public string Beschreibung {
                get {
                    return ((string)(this["Beschreibung"]));
                }
            }
        }
        
        public partial class FussnoteRow : global::System.Data.DataRow {
            
            internal FussnoteRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key can never be DBNull, so this read does not throw on the cast.
            /// </summary>
            public long ID_fussnote {
                get {
                    return ((long)(this["ID_fussnote"]));
                }
            }
            
            public string Kurzbeschreibung {
                get {
                    return ((string)(this["Kurzbeschreibung"]));
                }
            }
            
            public string Beschreibung {
                get {
                    return ((string)(this["Beschreibung"]));
                }
            }
            
            public int Tooltip_breite {
                get {
                    // Call IsTooltip_breiteNull first: a null width throws InvalidCastException
                    // here instead of returning 0.
                    return ((int)(this["Tooltip_breite"]));
                }
            }
            
            public int Tooltip_hoehe {
                get {
                    return ((int)(this["Tooltip_hoehe"]));
                }
            }
            
            public byte[] Tooltip_bild {
                get {
                    // Returns the stored bytes when the column is set. A null image throws on the
                    // cast, so check IsTooltip_bildNull first.
                    return ((byte[])(this["Tooltip_bild"]));
                }
            }
            
            public bool IsTooltip_breiteNull() {
                // IsNull compares the field with DBNull. These three checks let callers test the
                // tooltip columns without hitting the getters' cast exceptions.
                return this.IsNull("Tooltip_breite");
            }
            
            public bool IsTooltip_hoeheNull() {
                return this.IsNull("Tooltip_hoehe");
            }
            
            public bool IsTooltip_bildNull() {
                return this.IsNull("Tooltip_bild");
            }
        }
        
        public partial class Fussnote_RegelplanRow : global::System.Data.DataRow {
            
            internal Fussnote_RegelplanRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long FID_fussnote {
                get {
                    // There is no key on this table, so two rows may return the same pair.
                    return ((long)(this["FID_fussnote"]));
                }
            }
            
            public long FID_regelplan {
                get {
                    return ((long)(this["FID_regelplan"]));
                }
            }
        }
        
        public partial class TextbausteinRow : global::System.Data.DataRow {
            
            internal TextbausteinRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long ID_textbescheid {
                get {
                    return ((long)(this["ID_textbescheid"]));
                }
            }
            
            public int Reihenfolge {
                get {
                    return ((int)(this["Reihenfolge"]));
                }
            }
            
            public string Titel {
                get {
                    return ((string)(this["Titel"]));
                }
            }
            
            public string Text {
                get {
                    // The text is read with a plain string cast, so a DBNull text throws
                    // InvalidCastException.
                    return ((string)(this["Text"]));
                }
                set {
                    // Setting a value marks an unchanged row as Modified. The previous text stays
                    // readable as the row's Original version until AcceptChanges.
                    this["Text"] = value;
                }
            }
            
            public bool Editierbar {
                get {
                    return ((bool)(this["Editierbar"]));
                }
                set {
                    // Only a bool fits the column. The same Modified rule applies as for Text.
                    this["Editierbar"] = value;
                }
            }
            
            public int SpecialProperty {
                get {
                    // The value is read as a plain int with no null check.
                    return ((int)(this["SpecialProperty"]));
                }
            }
            
            public TextbausteinEingabeRow[] GetTextbausteinEingabeRows() {
                // Returns each TextbausteinEingabe row whose FID_textbaustein equals this row's
                // ID_textbescheid, or an empty array if there are none. For example,
                // ID_textbescheid 5 with inputs carrying 5, 5 and 7 gives the first two.
                return ((TextbausteinEingabeRow[])(this.GetChildRows("FK_Textbaustein_TextbausteinEingabe")));
            }
            
            public Regelplan_TextbausteinRow[] GetRegelplan_TextbausteinRows() {
                // Returns the plan links of this text block by the same matching. The plan IDs are
                // in each result's FID_regelplan.
                return ((Regelplan_TextbausteinRow[])(this.GetChildRows("FK_Textbaustein_Regelplan_Textbaustein")));
            }
        }
        
        public partial class TextbausteinEingabeRow : global::System.Data.DataRow {
            
            internal TextbausteinEingabeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long ID_textbaustein_eingabe {
                get {
                    return ((long)(this["ID_textbaustein_eingabe"]));
                }
            }
            
            public int Typ {
                get {
                    return ((int)(this["Typ"]));
                }
            }
            
            public string Text {
                get {
                    return ((string)(this["Text"]));
                }
            }
            
            public int Reigenfolge_gesamt {
                get {
                    // The column name Reigenfolge_gesamt must be identical to the one in the table
                    // constructor, because the indexer looks it up by string.
                    return ((int)(this["Reigenfolge_gesamt"]));
                }
            }
            
            public int Reihenfolge {
                get {
                    return ((int)(this["Reihenfolge"]));
                }
            }
            
            public string Erklaeung {
                get {
                    return ((string)(this["Erklaeung"]));
                }
            }
        }
        
        public partial class Regelplan_TextbausteinRow : global::System.Data.DataRow {
            
            internal Regelplan_TextbausteinRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long FID_regelplan {
                // FID_regelplan is this row's only accessor. Its text block is reached through the
                // relation on FID_textbaustein, from the parent's side.
                get {
                    return ((long)(this["FID_regelplan"]));
                }
            }
        }
    }
}
