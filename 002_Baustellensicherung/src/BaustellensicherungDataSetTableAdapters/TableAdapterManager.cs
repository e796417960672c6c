namespace Baustellensicherung.BaustellensicherungDataSetTableAdapters {
    
    
    /// <summary>
    /// Saves the changes of a BaustellensicherungDataSet through the table adapters set here, all on
    /// the connection of the first one and in one transaction: either every change reaches the
    /// database or none does. Of the adapters, Fussnote and TextbausteinEingabe have write commands;
    /// Regelplan, Textbaustein, the two link tables and Info are read-only, so their slots only
    /// hold the adapters for the forms. The database has no Antraege table; that slot stays empty.
    /// </summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterManagerDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapterManager")]
    public partial class TableAdapterManager : global::System.ComponentModel.Component {
        
        public global::System.ComponentModel.Component AntraegeTableAdapter { get; set; }
        
        public FussnoteTableAdapter FussnoteTableAdapter { get; set; }
        
        public Fussnote_RegelplanTableAdapter Fussnote_RegelplanTableAdapter { get; set; }
        
        public InfoTableAdapter InfoTableAdapter { get; set; }
        
        public Regelplan_TextbausteinTableAdapter Regelplan_TextbausteinTableAdapter { get; set; }
        
        public RegelplanTableAdapter RegelplanTableAdapter { get; set; }
        
        public TextbausteinEingabeTableAdapter TextbausteinEingabeTableAdapter { get; set; }
        
        public TextbausteinTableAdapter TextbausteinTableAdapter { get; set; }
        
        /// <summary>
        /// When set, a failed UpdateAll puts the DataSet back as it was before the call.
        /// </summary>
        public bool BackupDataSetBeforeUpdate { get; set; }
        
        public UpdateOrderOption UpdateOrder { get; set; }
        
        /// <summary>
        /// Writes the added, changed and deleted rows of Fussnote and TextbausteinEingabe in the order UpdateOrder names
        /// (deletes always last) and returns the number of rows written. The rows are accepted only
        /// after the commit; on an error the transaction is rolled back and the exception rethrown.
        /// </summary>
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapterManager")]
        public virtual int UpdateAll(BaustellensicherungDataSet dataSet) {
            if ((dataSet == null)) {
                throw new global::System.ArgumentNullException("dataSet");
            }
            if ((dataSet.HasChanges() == false)) {
                return 0;
            }
            global::Devart.Data.SQLite.SQLiteConnection workConnection = (this.FussnoteTableAdapter != null) ? this.FussnoteTableAdapter.Connection : this.TextbausteinEingabeTableAdapter?.Connection;
            if ((workConnection == null)) {
                throw new global::System.ApplicationException("TableAdapterManager contains no connection information. Set each TableAdapterManager TableAdapter property to a valid TableAdapter instance.");
            }
            global::System.Data.DataSet backupDataSet = this.BackupDataSetBeforeUpdate ? dataSet.Copy() : null;
            bool workConnOpened = (workConnection.State == global::System.Data.ConnectionState.Closed);
            if (workConnOpened) {
                workConnection.Open();
            }
            global::System.Data.Common.DbTransaction workTransaction = workConnection.BeginTransaction();
            global::Devart.Data.SQLite.SQLiteConnection fussnoteConnection = this.FussnoteTableAdapter?.Connection;
            global::Devart.Data.SQLite.SQLiteConnection textbausteinEingabeConnection = this.TextbausteinEingabeTableAdapter?.Connection;
            global::System.Collections.Generic.List<global::System.Data.DataRow> writtenRows = new global::System.Collections.Generic.List<global::System.Data.DataRow>();
            int result = 0;
            try {
                if ((this.FussnoteTableAdapter != null)) {
                    this.FussnoteTableAdapter.Connection = workConnection;
                    this.FussnoteTableAdapter.Transaction = workTransaction;
                    this.FussnoteTableAdapter.Adapter.AcceptChangesDuringUpdate = false;
                }
                if ((this.TextbausteinEingabeTableAdapter != null)) {
                    this.TextbausteinEingabeTableAdapter.Connection = workConnection;
                    this.TextbausteinEingabeTableAdapter.Transaction = workTransaction;
                    this.TextbausteinEingabeTableAdapter.Adapter.AcceptChangesDuringUpdate = false;
                }
                global::System.Data.DataViewRowState[] states = (this.UpdateOrder == UpdateOrderOption.InsertUpdateDelete)
                    ? new[] { global::System.Data.DataViewRowState.Added, global::System.Data.DataViewRowState.ModifiedCurrent, global::System.Data.DataViewRowState.Deleted }
                    : new[] { global::System.Data.DataViewRowState.ModifiedCurrent, global::System.Data.DataViewRowState.Added, global::System.Data.DataViewRowState.Deleted };
                foreach (global::System.Data.DataViewRowState state in states) {
                    if ((this.FussnoteTableAdapter != null)) {
                        result = (result + UpdateRows(dataSet.Fussnote, state, this.FussnoteTableAdapter.Update, writtenRows));
                    }
                    if ((this.TextbausteinEingabeTableAdapter != null)) {
                        result = (result + UpdateRows(dataSet.TextbausteinEingabe, state, this.TextbausteinEingabeTableAdapter.Update, writtenRows));
                    }
                }
                workTransaction.Commit();
                foreach (global::System.Data.DataRow row in writtenRows) {
                    row.AcceptChanges();
                }
            }
            catch {
                workTransaction.Rollback();
                if ((backupDataSet != null)) {
                    dataSet.Clear();
                    dataSet.Merge(backupDataSet);
                }
                throw;
            }
            finally {
                if ((this.FussnoteTableAdapter != null)) {
                    this.FussnoteTableAdapter.Transaction = null;
                    this.FussnoteTableAdapter.Connection = fussnoteConnection;
                    this.FussnoteTableAdapter.Adapter.AcceptChangesDuringUpdate = true;
                }
                if ((this.TextbausteinEingabeTableAdapter != null)) {
                    this.TextbausteinEingabeTableAdapter.Transaction = null;
                    this.TextbausteinEingabeTableAdapter.Connection = textbausteinEingabeConnection;
                    this.TextbausteinEingabeTableAdapter.Adapter.AcceptChangesDuringUpdate = true;
                }
                if (workConnOpened) {
                    workConnection.Close();
                }
            }
            return result;
        }
        
        /// <summary>
        /// Writes the rows of the table that are in the given state and remembers them for
        /// AcceptChanges after the commit.
        /// </summary>
        private static int UpdateRows(global::System.Data.DataTable table, global::System.Data.DataViewRowState state, global::System.Func<global::System.Data.DataRow[], int> update, global::System.Collections.Generic.List<global::System.Data.DataRow> writtenRows) {
            global::System.Data.DataRow[] rows = table.Select(null, null, state);
            if ((rows.Length == 0)) {
                return 0;
            }
            writtenRows.AddRange(rows);
            return update(rows);
        }
        
        /// <summary>
        /// Update Order Option
        /// </summary>
        public enum UpdateOrderOption {
            
            InsertUpdateDelete = 0,
            
            UpdateInsertDelete = 1,
        }
    }
}
