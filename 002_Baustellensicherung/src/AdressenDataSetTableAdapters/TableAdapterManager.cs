/*
 * Collects the adapters that are set on the manager into a list of writers and passes that list,
 * together with the data set, to the base class's UpdateAll. Each writer pairs a table with its
 * adapter's data adapter, update method and connection. It also carries a callback that puts a
 * given connection and transaction onto that adapter.
 */
namespace Baustellensicherung.AdressenDataSetTableAdapters {
    
    
    /// <summary>
    /// Saves the changes of an AdressenDataSet through the table adapters set here, in one
    /// transaction (TableAdapterManagerBase).
    /// </summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapterManager")]
    public partial class TableAdapterManager : global::Baustellensicherung.TableAdapterManagerBase {
        
        public AdresseTableAdapter AdresseTableAdapter { get; set; }
        
        public AntragstellerTableAdapter AntragstellerTableAdapter { get; set; }
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapterManager")]
        public virtual int UpdateAll(AdressenDataSet dataSet) {
            // A null set is rejected before any adapter is touched.
            if ((dataSet == null)) {
                throw new global::System.ArgumentNullException("dataSet");
            }
            global::System.Collections.Generic.List<TableWriter> writers = new global::System.Collections.Generic.List<TableWriter>();
            // The property is read once into a local, so the lambda below captures this adapter
            // even if the property is reassigned later.
            AdresseTableAdapter adresse = this.AdresseTableAdapter;
            // An adapter left unset is skipped, so its table is not written. With neither adapter
            // set, an empty list goes to the base.
            if ((adresse != null)) {
                // SetConnection writes both values onto the adapter itself, so that adapter's own
                // Update runs on whatever connection and transaction the base hands in.
                writers.Add(new TableWriter { Table = dataSet.Adresse, Adapter = adresse.Adapter, Update = adresse.Update, Connection = adresse.Connection,
                    SetConnection = (connection, transaction) => { adresse.Connection = connection; adresse.Transaction = transaction; } });
            }
            AntragstellerTableAdapter antragsteller = this.AntragstellerTableAdapter;
            if ((antragsteller != null)) {
                writers.Add(new TableWriter { Table = dataSet.Antragsteller, Adapter = antragsteller.Adapter, Update = antragsteller.Update, Connection = antragsteller.Connection,
                    SetConnection = (connection, transaction) => { antragsteller.Connection = connection; antragsteller.Transaction = transaction; } });
            }
            // The count returned is whatever the base UpdateAll computes from these writers.
            return this.UpdateAll(dataSet, writers);
        }
    }
}
