/*
 * Collects the adapters a caller assigned and passes the writable ones, in a fixed order, to the
 * base UpdateAll. Each entry bundles one table of the data set with its adapter's inner Adapter,
 * its Update method and its Connection. It also carries a delegate that moves the adapter onto
 * another connection and transaction. Properties left null are skipped, so a caller saves only the
 * tables whose adapters it has set.
 */
namespace Baustellensicherung.BaustellensicherungDataSetTableAdapters {
    
    
    /// <summary>
    /// Saves the changes of a BaustellensicherungDataSet through the table adapters set here, in one
    /// transaction (TableAdapterManagerBase): a text block is inserted before its inputs and plan
    /// links and deleted after them. Regelplan, Fussnote_Regelplan and Info are read-only, so their
    /// slots only hold the adapters for the forms; the database has no Antraege table.
    /// </summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapterManager")]
    public partial class TableAdapterManager : global::Baustellensicherung.TableAdapterManagerBase {
        
        public global::System.ComponentModel.Component AntraegeTableAdapter { get; set; }
        
        /// <summary>
        /// The adapter properties are plain auto-properties: nothing is created here, and each
        /// stays null until a caller assigns it.
        /// </summary>
        public FussnoteTableAdapter FussnoteTableAdapter { get; set; }
        
        public Fussnote_RegelplanTableAdapter Fussnote_RegelplanTableAdapter { get; set; }
        
        public InfoTableAdapter InfoTableAdapter { get; set; }
        
        public Regelplan_TextbausteinTableAdapter Regelplan_TextbausteinTableAdapter { get; set; }
        
        public RegelplanTableAdapter RegelplanTableAdapter { get; set; }
        
        public TextbausteinEingabeTableAdapter TextbausteinEingabeTableAdapter { get; set; }
        
        public TextbausteinTableAdapter TextbausteinTableAdapter { get; set; }
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapterManager")]
        public virtual int UpdateAll(BaustellensicherungDataSet dataSet) {
            // A null data set is rejected before any adapter is touched.
            if ((dataSet == null)) {
                throw new global::System.ArgumentNullException("dataSet");
            }
            // Parent tables first.
            global::System.Collections.Generic.List<TableWriter> writers = new global::System.Collections.Generic.List<TableWriter>();
            // Each property is read once into a local, so the lambda below captures that instance
            // even if the property is reassigned later.
            FussnoteTableAdapter fussnote = this.FussnoteTableAdapter;
            if ((fussnote != null)) {
                // Reading fussnote.Connection here already creates that adapter's default
                // connection from the settings if none was assigned.
                writers.Add(new TableWriter { Table = dataSet.Fussnote, Adapter = fussnote.Adapter, Update = fussnote.Update, Connection = fussnote.Connection,
                    SetConnection = (connection, transaction) => { fussnote.Connection = connection; fussnote.Transaction = transaction; } });
            }
            TextbausteinTableAdapter textbaustein = this.TextbausteinTableAdapter;
            if ((textbaustein != null)) {
                // The delegate assigns the connection before the transaction. Textbaustein's
                // Transaction setter builds missing commands on the current connection, so this
                // order puts the commands and the transaction on the same connection.
                writers.Add(new TableWriter { Table = dataSet.Textbaustein, Adapter = textbaustein.Adapter, Update = textbaustein.Update, Connection = textbaustein.Connection,
                    SetConnection = (connection, transaction) => { textbaustein.Connection = connection; textbaustein.Transaction = transaction; } });
            }
            TextbausteinEingabeTableAdapter eingabe = this.TextbausteinEingabeTableAdapter;
            if ((eingabe != null)) {
                writers.Add(new TableWriter { Table = dataSet.TextbausteinEingabe, Adapter = eingabe.Adapter, Update = eingabe.Update, Connection = eingabe.Connection,
                    SetConnection = (connection, transaction) => { eingabe.Connection = connection; eingabe.Transaction = transaction; } });
            }
            Regelplan_TextbausteinTableAdapter link = this.Regelplan_TextbausteinTableAdapter;
            if ((link != null)) {
                // The link table only gets an insert and a delete command from its adapter, so
                // only added and deleted links can be saved through this entry.
                writers.Add(new TableWriter { Table = dataSet.Regelplan_Textbaustein, Adapter = link.Adapter, Update = link.Update, Connection = link.Connection,
                    SetConnection = (connection, transaction) => { link.Connection = connection; link.Transaction = transaction; } });
            }
            // Only tables with a collected writer are passed on; Regelplan, Fussnote_Regelplan and
            // Info are never written by this call.
            return this.UpdateAll(dataSet, writers);
        }
    }
}
