// Replacement for the ADO library (ADODB), which is COM and not to be had here.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using MySqlConnector;

namespace ADODB
{
    [ComImport, Guid("82bd72fc-17bf-4b2d-a9d0-a1f53967e095"), CoClass(typeof(RecordsetClass))]
    public interface Recordset
    {
        CursorLocationEnum CursorLocation { get; set; }
        bool EOF { get; }
        int RecordCount { get; }
        int State { get; }
        Fields Fields { get; }
        Field this[object Index] { get; }
        void Open(object Source, [Optional] object ActiveConnection, CursorTypeEnum CursorType, LockTypeEnum LockType);
        void MoveNext();
        void MoveFirst();
        Recordset Clone(LockTypeEnum LockType);
        void Close();
    }

    // Always a client cursor: Open reads every row into memory and frees the connection.
    public class RecordsetClass : Recordset
    {
        internal List<object[]> Rows = new List<object[]>();
        internal int Pos;
        bool open;
        public CursorLocationEnum CursorLocation { get; set; }
        public bool EOF => Pos >= Rows.Count;
        public int RecordCount => Rows.Count;
        public int State => open ? 1 : 0;
        public Fields Fields { get; private set; } = new Fields();
        public Field this[object Index] => Fields[Index];

        /// <summary>
        /// CursorType and LockType are ignored here, and a connection passed as a string fails the
        /// cast, whereas ADO accepts a connection string.
        /// </summary>
        public void Open(object Source, [Optional] object ActiveConnection, CursorTypeEnum CursorType, LockTypeEnum LockType)
        {
            var c = Source as CommandClass;
            if (c != null) Load((ConnectionClass)c.ActiveConnection, c.CommandText, c.Parameters.List);
            else Load((ConnectionClass)ActiveConnection, (string)Source, null);
        }

        // A statement that returns no rows only runs; the recordset stays closed, as in ADO.
        internal void Load(ConnectionClass cn, string sql, List<Parameter> ps)
        {
            using (var m = new MySqlCommand(sql, cn.Db, cn.Tx))
            {
                foreach (var p in ps ?? new List<Parameter>()) m.Parameters.Add(new MySqlParameter { Value = p.Value });
                using (var r = m.ExecuteReader())
                {
                    if (r.FieldCount == 0) return;
                    Rows = new List<object[]>();
                    Fields = new Fields(r.GetColumnSchema().Select(d => new Field(this, d.ColumnOrdinal.Value, d.ColumnName, Map(((MySqlDbColumn)d).ProviderType))));
                    while (r.Read()) { var v = new object[r.FieldCount]; r.GetValues(v); Rows.Add(v); }
                }
            }
            Pos = 0;
            open = true;
        }

        // The types the MySQL ODBC driver reports.
        static DataTypeEnum Map(MySqlDbType t)
        {
            switch (t)
            {
                case MySqlDbType.String: return DataTypeEnum.adChar;
                case MySqlDbType.Byte: case MySqlDbType.UByte: return DataTypeEnum.adTinyInt;
                case MySqlDbType.Int16: case MySqlDbType.UInt16: case MySqlDbType.Year: return DataTypeEnum.adSmallInt;
                case MySqlDbType.Int24: case MySqlDbType.UInt24: case MySqlDbType.Int32: case MySqlDbType.UInt32: return DataTypeEnum.adInteger;
                case MySqlDbType.Int64: case MySqlDbType.UInt64: return DataTypeEnum.adBigInt;
                case MySqlDbType.Decimal: case MySqlDbType.NewDecimal: return DataTypeEnum.adNumeric;
                case MySqlDbType.Float: return DataTypeEnum.adSingle;
                case MySqlDbType.Double: return DataTypeEnum.adDouble;
                case MySqlDbType.Date: case MySqlDbType.Newdate: return DataTypeEnum.adDBDate;
                case MySqlDbType.DateTime: case MySqlDbType.Timestamp: return DataTypeEnum.adDBTimeStamp;
                case MySqlDbType.Time: return DataTypeEnum.adDBTime;
                default: return DataTypeEnum.adVarChar;
            }
        }

        /// <summary>
        /// Past the end this only raises Pos, whereas ADO raises an error when EOF is already true.
        /// </summary>
        public void MoveNext() => Pos++;
        public void MoveFirst() => Pos = 0;
        /// <summary>
        /// Rows and fields stay readable after Close, whereas ADO raises an error on any use of a
        /// closed recordset.
        /// </summary>
        public void Close() => open = false;

        public Recordset Clone(LockTypeEnum LockType)
        {
            var r = new RecordsetClass { Rows = Rows, open = open, CursorLocation = CursorLocation };
            r.Fields = new Fields(Fields.All.Select(f => new Field(r, f.Ordinal, f.Name, f.Type)));
            return r;
        }

        internal object[] Row => EOF ? throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.") : Rows[Pos];
    }

    public class Fields
    {
        internal readonly Field[] All;
        internal Fields() => All = new Field[0];
        internal Fields(IEnumerable<Field> all) => All = all.ToArray();
        public int Count => All.Length;

        /// <summary>
        /// An unknown name throws IndexOutOfRangeException with ADO's wording, where ADO raises a
        /// COM error.
        /// </summary>
        public Field this[object Index] => Index is string s
            ? All.FirstOrDefault(f => string.Equals(f.Name, s, StringComparison.OrdinalIgnoreCase))
              ?? throw new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " + s)
            : All[Convert.ToInt32(Index)];
    }

    public class Field
    {
        readonly RecordsetClass rs;
        internal readonly int Ordinal;
        internal Field(RecordsetClass rs, int ordinal, string name, DataTypeEnum type) { this.rs = rs; Ordinal = ordinal; Name = name; Type = type; }
        public string Name { get; }
        public DataTypeEnum Type { get; }
        /// <summary>
        /// Value is read-only here, whereas in ADO it can also be set.
        /// </summary>
        public object Value => rs.Row[Ordinal];
    }
}
