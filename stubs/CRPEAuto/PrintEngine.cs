// Stands in for the report print engine, a COM runtime not to be had here. A report is a file that must
// exist; the engine keeps the recordsets bound to the report and its subreports, and Preview lists their
// rows in a plain window.
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Windows.Forms;

    /// <summary>
    /// The engine's application object, which New Application creates. LastReport is the report opened
    /// last, with what was bound to it and its preview window, so tests can read them.
    /// </summary>
    public class ApplicationClass : Application
    {
        public static EngineReport LastReport { get; private set; }

        public object OpenReport(string ReportFileName, object OpenMethod)
        {
            if (!File.Exists(ReportFileName)) throw new FileNotFoundException("No se encuentra el reporte " + ReportFileName, ReportFileName);
            return LastReport = new EngineReport(Path.GetFileName(ReportFileName));
        }

        internal static NotSupportedException Unused() => new NotSupportedException("El motor de reportes sustituto no ofrece esta función.");
        void ICRApplication.LogOnServer(string DllName, string ServerName, object DatabaseName, object UserID, object Password) => throw Unused();
        void ICRApplication.LogOffServer(string DllName, string ServerName, object DatabaseName, object UserID, object Password) => throw Unused();
        object ICRApplication.CreateReport(CRReportKind ReportType, object LabelNumber, object LabelWidth, object LabelHeight, object HorizontalGap, object VerticalGap, object DownThenAcross) => throw Unused();
        void ICRApplication.EnableFeatures(string Key) => throw Unused();
        void ICRApplication.ClearError() => throw Unused();
        bool ICRApplication.CanClose() => throw Unused();
        short ICRApplication.GetVersion() => throw Unused();
        void ICRApplication.LogOnSQLServerWithPrivateInfo(string DllName, int privateInfo) => throw Unused();
    }

    /// <summary>
    /// A report or subreport as a blank report file holds it: one table, no parameters, default page setup.
    /// Subreports are opened by name; PrintOut has no printer to go to.
    /// </summary>
    public class EngineReport : Report
    {
        readonly EngineTable table = new EngineTable();
        readonly EngineParameters parameters = new EngineParameters();
        readonly EnginePageSetup pageSetup = new EnginePageSetup();

        internal EngineReport(string Name) { this.Name = Name; }
        public string Name { get; }
        public ADODB.Recordset Recordset => table.Data;
        public Dictionary<string, EngineReport> Subreports { get; } = new Dictionary<string, EngineReport>();
        public Form PreviewWindow { get; private set; }

        public Database Database => new EngineDatabase(table);
        public ParameterFieldDefinitions ParameterFields => parameters;
        public PageSetup PageSetup => pageSetup;
        public PrintWindowOptions PrintWindowOptions => pageSetup;

        public object OpenSubreport(string SubreportName)
        {
            if (!Subreports.ContainsKey(SubreportName)) Subreports.Add(SubreportName, new EngineReport(SubreportName));
            return Subreports[SubreportName];
        }

        public void DiscardSavedData() => table.Data = null;

        public void PrintOut(object PromptUser, object NumberOfCopy, object Collated, object StartPageNumber, object StopPageNumber) { }

        /// <summary>
        /// Shows the window without waiting for it; one list per recordset, the main report's first.
        /// </summary>
        public object Preview(object Title, object Left, object Top, object Width, object Height, object Style, object ParentWindow)
        {
            var layout = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 1 };
            foreach (var report in new[] { this }.Concat(Subreports.Values))
            {
                layout.RowStyles.Add(new RowStyle(SizeType.AutoSize));
                layout.Controls.Add(new Label { Text = report.Name, AutoSize = true });
                layout.RowStyles.Add(new RowStyle(SizeType.Percent, 50));
                layout.Controls.Add(RowList(report.Recordset));
            }
            PreviewWindow = new Form { Text = Name, Width = 800, Height = 600 };
            PreviewWindow.Controls.Add(layout);
            PreviewWindow.Show();
            return null;
        }

        static ListView RowList(ADODB.Recordset Rs)
        {
            var list = new ListView { View = System.Windows.Forms.View.Details, Dock = DockStyle.Fill, GridLines = true, FullRowSelect = true };
            if (Rs == null) return list;
            for (int i = 0; i < Rs.Fields.Count; i++) list.Columns.Add(Rs.Fields[i].Name, 120);
            for (Rs.MoveFirst(); !Rs.EOF; Rs.MoveNext())
                list.Items.Add(new ListViewItem(Enumerable.Range(0, Rs.Fields.Count).Select(i => Convert.ToString(Rs.Fields[i].Value)).ToArray()));
            return list;
        }

        void ICRReport.AddGroup(short GroupNumber, object ConditionField, CRGroupCondition Condition, CRSortDirection SortDirection) => throw ApplicationClass.Unused();
        void ICRReport.DeleteGroup(short GroupNumber) => throw ApplicationClass.Unused();
        void ICRReport.Export(object PromptUser) => throw ApplicationClass.Unused();
        void ICRReport.CancelPrinting() => throw ApplicationClass.Unused();
        void ICRReport.SelectPrinter(string DriverName, string PrinterName, string PortName) => throw ApplicationClass.Unused();
        void ICRReport.ClearError() => throw ApplicationClass.Unused();
        void ICRReport.Save(string ReportFileName) => throw ApplicationClass.Unused();
        void ICRReport.ReadRecords() => throw ApplicationClass.Unused();
    }

    /// <summary>
    /// A report's database and its table collection, which holds the report's one table at position 1.
    /// </summary>
    class EngineDatabase : Database, DatabaseTables
    {
        readonly EngineTable[] tables;
        public EngineDatabase(EngineTable Table) { tables = new[] { Table }; }
        public DatabaseTables Tables => this;
        public DatabaseTable this[int Index] => tables[Index - 1];
        public IEnumerator GetEnumerator() => tables.GetEnumerator();

        void ICRDatabase.ConvertDatabaseDriver(string ToDllName, bool DoConvert) => throw ApplicationClass.Unused();
        void ICRDatabase.Verify() => throw ApplicationClass.Unused();
        object ICRDatabaseTables.Add(string Location, object TableType, object DllName, object ServerName, object DatabaseName, object UserID, object Password, object SubLocation, object ConnectBuffer) => throw ApplicationClass.Unused();
        void ICRDatabaseTables.Delete(int Index) => throw ApplicationClass.Unused();
    }

    /// <summary>
    /// A table whose rows come from the recordset that SetPrivateData binds (data tag 3).
    /// </summary>
    class EngineTable : DatabaseTable
    {
        public ADODB.Recordset Data;
        public void SetPrivateData(int DataTag, object Data) => this.Data = (ADODB.Recordset)Data;

        bool ICRDatabaseTable.TestConnectivity() => throw ApplicationClass.Unused();
        void ICRDatabaseTable.SetLogOnInfo(string ServerName, object DatabaseName, object UserID, object Password) => throw ApplicationClass.Unused();
        object ICRDatabaseTable.GetPrivateData(short VariantType) => throw ApplicationClass.Unused();
        void ICRDatabaseTable.SetSessionInfo(string SessionUserID, string SessionPassword) => throw ApplicationClass.Unused();
        void ICRDatabaseTable.SetLocationEx(string Location, object SubLocation, object connectBuf) => throw ApplicationClass.Unused();
    }

    /// <summary>
    /// The parameters of a blank report: none.
    /// </summary>
    class EngineParameters : ParameterFieldDefinitions
    {
        readonly List<ParameterFieldDefinition> fields = new List<ParameterFieldDefinition>();
        public int Count => fields.Count;
        public IEnumerator GetEnumerator() => fields.GetEnumerator();

        object ICRParameterFieldDefinitions.Add(string ParameterFieldName, CRFieldValueType ValueType) => throw ApplicationClass.Unused();
        void ICRParameterFieldDefinitions.Delete(int Index) => throw ApplicationClass.Unused();
    }

    /// <summary>
    /// Page setup and preview window options of a blank report.
    /// </summary>
    class EnginePageSetup : PageSetup, PrintWindowOptions
    {
        public CRPaperOrientation PaperOrientation => CRPaperOrientation.crDefaultPaperOrientation;
        public CRPaperSize PaperSize => CRPaperSize.crDefaultPaperSize;
        public bool HasPrintSetupButton { get; set; }
    }
}
