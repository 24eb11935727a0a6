// Replacement for the ADO library (ADODB), which is COM and not to be had here.
using System;
using System.Collections.Generic;
using System.Data.Common;
using System.Runtime.InteropServices;
using MySqlConnector;

namespace ADODB
{
    [ComImport, Guid("29d1b7d5-f951-4f50-81ed-cf26c562d43a"), CoClass(typeof(ConnectionClass))]
    public interface Connection
    {
        string ConnectionString { get; set; }
        int ConnectionTimeout { get; set; }
        int State { get; }
        void Open();
        void Close();
        Recordset Execute(string CommandText);
        int BeginTrans();
        void CommitTrans();
        void RollbackTrans();
    }

    public class ConnectionClass : Connection
    {
        internal MySqlConnection Db;
        internal MySqlTransaction Tx;
        public string ConnectionString { get; set; } = "";
        public int ConnectionTimeout { get; set; } = 15;
        public int State => Db == null ? 0 : 1;

        // Takes the ODBC string (Driver={MySQL ODBC ...};Server=;Port=;Database=;Uid=;Pwd=).
        public void Open()
        {
            // A string containing Provider= throws here, whereas ADO loads that OLE DB provider.
            if (ConnectionString.IndexOf("Provider=", StringComparison.OrdinalIgnoreCase) >= 0)
                throw new NotSupportedException("No Jet engine is available here: this connection string needs an OLE DB provider (Microsoft.Jet.OLEDB.4.0) that cannot be loaded.");
            var s = new DbConnectionStringBuilder(true) { ConnectionString = ConnectionString };
            // Only Server, Port, Database, Uid and Pwd are read, and Driver and any other ODBC
            // option are ignored, unlike ADO.
            Func<string, string> v = k => s.TryGetValue(k, out var o) ? o.ToString() : "";
            var b = new MySqlConnectionStringBuilder
            {
                Server = v("Server"), Database = v("Database"), UserID = v("Uid"), Password = v("Pwd"),
                ConnectionTimeout = (uint)ConnectionTimeout, AllowUserVariables = true, ConvertZeroDateTime = true,
                CharacterSet = "utf8mb4", TreatTinyAsBoolean = false, GuidFormat = MySqlGuidFormat.None
            };
            if (v("Port") != "") b.Port = uint.Parse(v("Port"));
            var db = new MySqlConnection(b.ConnectionString);
            db.Open();
            Db = db;
        }

        public void Close() { Db?.Close(); Db = null; Tx = null; }

        public Recordset Execute(string CommandText)
        {
            var r = new RecordsetClass();
            r.Load(this, CommandText, null);
            return r;
        }

        /// <summary>
        /// This always returns 1, whereas ADO returns the new transaction's nesting level.
        /// </summary>
        public int BeginTrans() { Tx = Db.BeginTransaction(); return 1; }
        public void CommitTrans() { Tx.Commit(); Tx = null; }
        public void RollbackTrans() { Tx.Rollback(); Tx = null; }
    }

    [ComImport, Guid("2cac1879-ae3f-493a-865b-f5e15ec724d5"), CoClass(typeof(CommandClass))]
    public interface Command
    {
        Connection ActiveConnection { get; set; }
        string CommandText { get; set; }
        CommandTypeEnum CommandType { get; set; }
        Parameters Parameters { get; }
        Parameter CreateParameter(string Name, DataTypeEnum Type, ParameterDirectionEnum Direction, int Size = 0, object Value = null);
        Recordset Execute();
    }

    // Runs CommandText with its parameters bound in order to the `?` marks.
    public class CommandClass : Command
    {
        public Connection ActiveConnection { get; set; }
        public string CommandText { get; set; } = "";
        public CommandTypeEnum CommandType { get; set; } = CommandTypeEnum.adCmdText;
        public Parameters Parameters { get; } = new Parameters();

        /// <summary>
        /// Only Value is kept, with null stored as DBNull, whereas ADO also keeps Name, Type,
        /// Direction and Size.
        /// </summary>
        public Parameter CreateParameter(string Name, DataTypeEnum Type, ParameterDirectionEnum Direction, int Size = 0, object Value = null)
            => new Parameter { Value = Value ?? DBNull.Value };

        public Recordset Execute()
        {
            var r = new RecordsetClass();
            r.Load((ConnectionClass)ActiveConnection, CommandText, Parameters.List);
            return r;
        }
    }

    public class Parameter { internal object Value; }

    public class Parameters
    {
        internal readonly List<Parameter> List = new List<Parameter>();
        public void Append(Parameter Object) => List.Add(Object);
    }
}
