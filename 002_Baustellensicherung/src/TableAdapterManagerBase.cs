using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using Devart.Data.SQLite;

namespace Baustellensicherung
{
    /// <summary>
    /// What the TableAdapterManagers of AdressenDataSet and BaustellensicherungDataSet share: saving
    /// the changes of a DataSet through table adapters, all on the connection of the first adapter
    /// and in one transaction, so that either every change reaches the database or none does.
    /// </summary>
    [System.ComponentModel.DesignerCategory("code")]
    public abstract class TableAdapterManagerBase : System.ComponentModel.Component
    {
        /// <summary>
        /// When set, a failed UpdateAll puts the DataSet back as it was before the call.
        /// </summary>
        public bool BackupDataSetBeforeUpdate { get; set; }

        public UpdateOrderOption UpdateOrder { get; set; }

        /// <summary>
        /// A table and the adapter that writes it. SetConnection gives the adapter a connection
        /// and transaction to work on.
        /// </summary>
        protected sealed class TableWriter
        {
            internal DataTable Table;
            internal SQLiteDataAdapter Adapter;
            internal Func<DataRow[], int> Update;
            internal SQLiteConnection Connection;
            internal Action<SQLiteConnection, DbTransaction> SetConnection;
        }

        /// <summary>
        /// Writes the added and changed rows in the order UpdateOrder names, parent tables first
        /// (the order of writers), then the deleted rows, child tables first, and returns the
        /// number of rows written. The rows are accepted only after the commit; on an error the
        /// transaction is rolled back and the exception rethrown.
        /// </summary>
        protected int UpdateAll(DataSet dataSet, List<TableWriter> writers)
        {
            if (dataSet.HasChanges() == false)
            {
                return 0;
            }
            if (writers.Count == 0)
            {
                throw new ApplicationException("TableAdapterManager contains no connection information. Set each TableAdapterManager TableAdapter property to a valid TableAdapter instance.");
            }
            SQLiteConnection workConnection = writers[0].Connection;
            DataSet backupDataSet = BackupDataSetBeforeUpdate ? dataSet.Copy() : null;
            bool workConnOpened = workConnection.State == ConnectionState.Closed;
            if (workConnOpened)
            {
                workConnection.Open();
            }
            DbTransaction workTransaction = workConnection.BeginTransaction();
            List<DataRow> writtenRows = new List<DataRow>();
            int result = 0;
            try
            {
                foreach (TableWriter writer in writers)
                {
                    writer.SetConnection(workConnection, workTransaction);
                    writer.Adapter.AcceptChangesDuringUpdate = false;
                }
                DataViewRowState[] states = UpdateOrder == UpdateOrderOption.InsertUpdateDelete
                    ? new[] { DataViewRowState.Added, DataViewRowState.ModifiedCurrent }
                    : new[] { DataViewRowState.ModifiedCurrent, DataViewRowState.Added };
                foreach (DataViewRowState state in states)
                {
                    foreach (TableWriter writer in writers)
                    {
                        result += UpdateRows(writer, state, writtenRows);
                    }
                }
                for (int i = writers.Count - 1; i >= 0; i--)
                {
                    result += UpdateRows(writers[i], DataViewRowState.Deleted, writtenRows);
                }
                workTransaction.Commit();
                foreach (DataRow row in writtenRows)
                {
                    row.AcceptChanges();
                }
            }
            catch
            {
                workTransaction.Rollback();
                if (backupDataSet != null)
                {
                    dataSet.Clear();
                    dataSet.Merge(backupDataSet);
                }
                throw;
            }
            finally
            {
                foreach (TableWriter writer in writers)
                {
                    writer.SetConnection(writer.Connection, null);
                    writer.Adapter.AcceptChangesDuringUpdate = true;
                }
                if (workConnOpened)
                {
                    workConnection.Close();
                }
            }
            return result;
        }

        private static int UpdateRows(TableWriter writer, DataViewRowState state, List<DataRow> writtenRows)
        {
            DataRow[] rows = writer.Table.Select(null, null, state);
            if (rows.Length == 0)
            {
                return 0;
            }
            writtenRows.AddRange(rows);
            return writer.Update(rows);
        }

        /// <summary>
        /// Update Order Option
        /// </summary>
        public enum UpdateOrderOption
        {
            InsertUpdateDelete = 0,
            UpdateInsertDelete = 1,
        }
    }
}
