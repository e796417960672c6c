// Stand-in for Devart.Data.SQLite's SQLiteParameter and SQLiteParameterCollection: each parameter keeps a
// Mono.Data.Sqlite parameter that the command binds, and the collection mirrors its list into the command's.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace Devart.Data.SQLite
{
    /// <summary>
    /// Both types only forward to Mono.Data.Sqlite. The collection keeps its own list index for
    /// index with the command's Mono collection, so parameters must be added, inserted and removed
    /// only through it, or the two lists no longer match.
    /// </summary>
    public class SQLiteParameter : DbParameter
    {
        internal readonly SqliteParameter Inner = new SqliteParameter();

        /// <summary>Kept as given; Mono.Data.Sqlite binds by DbType and value.</summary>
        public SQLiteType SQLiteType { get; set; }

        public override DbType DbType
        {
            get { return Inner.DbType; }
            set { Inner.DbType = value; }
        }

        public override ParameterDirection Direction
        {
            get { return Inner.Direction; }
            set { Inner.Direction = value; }
        }

        public override bool IsNullable
        {
            get { return Inner.IsNullable; }
            set { Inner.IsNullable = value; }
        }

        public override string ParameterName
        {
            get { return Inner.ParameterName; }
            set { Inner.ParameterName = value; }
        }

        public override int Size
        {
            get { return Inner.Size; }
            set { Inner.Size = value; }
        }

        public override string SourceColumn
        {
            get { return Inner.SourceColumn; }
            set { Inner.SourceColumn = value; }
        }

        public override bool SourceColumnNullMapping
        {
            get { return Inner.SourceColumnNullMapping; }
            set { Inner.SourceColumnNullMapping = value; }
        }

        public override DataRowVersion SourceVersion
        {
            get { return Inner.SourceVersion; }
            set { Inner.SourceVersion = value; }
        }

        public override object Value
        {
            get { return Inner.Value; }
            set { Inner.Value = value; }
        }

        public override void ResetDbType()
        {
            Inner.ResetDbType();
        }
    }

    public class SQLiteParameterCollection : DbParameterCollection
    {
        private readonly List<SQLiteParameter> items = new List<SQLiteParameter>();
        private readonly SqliteParameterCollection inner;

        internal SQLiteParameterCollection(SqliteParameterCollection inner)
        {
            this.inner = inner;
        }

        public override int Count => items.Count;

        public override object SyncRoot => ((ICollection)items).SyncRoot;

        public override int Add(object value)
        {
            var parameter = (SQLiteParameter)value;
            items.Add(parameter);
            inner.Add(parameter.Inner);
            return items.Count - 1;
        }

        public override void AddRange(Array values)
        {
            foreach (object value in values)
            {
                Add(value);
            }
        }

        public override void Clear()
        {
            items.Clear();
            inner.Clear();
        }

        public override bool Contains(object value) => items.Contains(value as SQLiteParameter);

        public override bool Contains(string value) => IndexOf(value) >= 0;

        public override void CopyTo(Array array, int index) => ((ICollection)items).CopyTo(array, index);

        public override IEnumerator GetEnumerator() => items.GetEnumerator();

        public override int IndexOf(object value) => items.IndexOf(value as SQLiteParameter);

        public override int IndexOf(string parameterName) => items.FindIndex(p => p.ParameterName == parameterName);

        public override void Insert(int index, object value)
        {
            var parameter = (SQLiteParameter)value;
            items.Insert(index, parameter);
            inner.Insert(index, parameter.Inner);
        }

        public override void Remove(object value) => RemoveAt(IndexOf(value));

        public override void RemoveAt(int index)
        {
            items.RemoveAt(index);
            inner.RemoveAt(index);
        }

        public override void RemoveAt(string parameterName) => RemoveAt(IndexOf(parameterName));

        protected override DbParameter GetParameter(int index) => items[index];

        protected override DbParameter GetParameter(string parameterName) => items[IndexOf(parameterName)];

        protected override void SetParameter(int index, DbParameter value)
        {
            items[index] = (SQLiteParameter)value;
            inner[index] = items[index].Inner;
        }

        protected override void SetParameter(string parameterName, DbParameter value) => SetParameter(IndexOf(parameterName), value);
    }
}
