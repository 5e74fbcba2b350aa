// Stand-in for Crystal Reports' CrystalDecisions.CrystalReports.Engine (the report classes), which can't
// be had here. It renders nothing: a report keeps the connection, parameter values, selection formula and
// formula texts it is given, and Describe() lists them for the stand-in viewer. Only the members that
// parts 004 and 007 call are here.
using System.Collections.Generic;
using System.ComponentModel;
using System.Text;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        public virtual string ResourceName { get; set; }
        public virtual bool NewGenerator { get; set; }
        public virtual string FullResourceName { get; set; }
        public DataSourceConnections DataSourceConnections { get; } = new DataSourceConnections();
        public ParameterFields ParameterFields { get; } = new ParameterFields();
        public string RecordSelectionFormula { get; set; } = "";
        public DataDefinition DataDefinition { get; } = new DataDefinition();
        public ReportDefinition ReportDefinition { get; } = new ReportDefinition();

        // The stand-in keeps no fetched data, so there is nothing to discard.
        public virtual void Refresh() { }

        // Nothing is read from the .rpt file: the report takes its name.
        public virtual void Load(string filename) { ResourceName = System.IO.Path.GetFileName(filename); }

        // What the stand-in viewer shows: the report's name and every value the report was given.
        internal string Describe()
        {
            var sb = new StringBuilder();
            sb.AppendLine("Report: " + (ResourceName ?? GetType().Name));
            var c = DataSourceConnections[0];
            if (c.ServerName != null)
                sb.AppendLine("Connection: server " + c.ServerName + ", database " + c.DatabaseName + ", user " + c.UserID);
            foreach (var p in ParameterFields.All)
                sb.AppendLine("Parameter " + p.Name + " = " + string.Join(", ", p.CurrentValues.Values));
            if (!string.IsNullOrEmpty(RecordSelectionFormula))
                sb.AppendLine("Selection: " + RecordSelectionFormula);
            foreach (var f in DataDefinition.FormulaFields.All)
                sb.AppendLine("Formula " + f.Name + " = " + f.Text);
            return sb.ToString();
        }
    }

    public class ReportClass : ReportDocument { }

    public class DataDefinition
    {
        public FormulaFieldDefinitions FormulaFields { get; } = new FormulaFieldDefinitions();
    }

    public class FormulaFieldDefinitions
    {
        readonly List<FormulaFieldDefinition> items = new List<FormulaFieldDefinition>();
        internal IEnumerable<FormulaFieldDefinition> All { get { return items; } }

        // Without the .rpt file the report's formula fields are unknown: a field is made when first named.
        public FormulaFieldDefinition this[string name]
        {
            get
            {
                var f = items.Find(x => string.Equals(x.Name, name, System.StringComparison.OrdinalIgnoreCase));
                if (f == null) { f = new FormulaFieldDefinition { Name = name }; items.Add(f); }
                return f;
            }
        }
    }

    public class FormulaFieldDefinition
    {
        public string Name { get; internal set; }
        public string Text { get; set; } = "";
    }

    public class ReportDefinition
    {
        public Sections Sections { get; } = new Sections();
    }

    public class Sections
    {
        readonly List<Section> items = new List<Section>();

        // Without the .rpt file the layout is unknown: sections up to the index asked for are made on demand.
        public Section this[int index]
        {
            get
            {
                while (items.Count <= index) items.Add(new Section { Name = "Section" + (items.Count + 1) });
                return items[index];
            }
        }
    }

    public class Section
    {
        public string Name { get; internal set; }
    }
}
