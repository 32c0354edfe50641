// Stand-in for the Microsoft.AnalysisServices (AMO) object model: the databases, cubes,
// dimensions and data source views that Server.cs keeps in its store file. Only members that
// the parts call are here. DumpAMO walks every public property, so the property graph holds only
// these plain objects; the data source view's DataSet is a field.
using System;
using System.Collections.ObjectModel;
using System.Data;
using System.Data.OleDb;
using System.Xml.Serialization;

namespace Microsoft.AnalysisServices
{
    public enum MeasureDataType { Inherited, Integer, BigInt, Double, Currency }
    public enum AggregationFunction { Sum, Count, Min, Max, DistinctCount, None }
    public enum MeasureGroupAttributeType { Regular, Granularity }

    public abstract class NamedComponent
    {
        public string Name { get; set; }
        public string ID { get; set; }
    }

    public class NamedCollection<T> : Collection<T> where T : NamedComponent
    {
        // The indexer looks up by ID, GetByName by name.
        public T this[string id]
        {
            get
            {
                T found = Find(id);
                if (found == null)
                    throw new ArgumentException("The collection holds no object with the ID '" + id + "'.");
                return found;
            }
        }

        public T Find(string id)
        {
            foreach (T item in this)
                if (item.ID == id) return item;
            return null;
        }

        public T GetByName(string name)
        {
            foreach (T item in this)
                if (item.Name == name) return item;
            throw new ArgumentException("The collection holds no object named '" + name + "'.");
        }

        public bool ContainsName(string name)
        {
            foreach (T item in this)
                if (item.Name == name) return true;
            return false;
        }

        internal void Replace(T item)
        {
            T old = Find(item.ID);
            if (old == null)
                Add(item);
            else
                this[IndexOf(old)] = item;
        }
    }

    // A database, cube or data source view: Update writes it to the server's store.
    public abstract class MajorObject : NamedComponent
    {
        internal Database parent;

        public void Update()
        {
            Update(UpdateOptions.Default);
        }

        /// <summary>
        /// The options argument is ignored, and this always hands the object to the server's
        /// Submit, which writes it at once or holds it for the open transaction; AMO uses the
        /// options to decide how much of the object and its dependents to send.
        /// </summary>
        public void Update(UpdateOptions options)
        {
            Database db = this as Database ?? parent;
            db.server.Submit(this);
        }

        internal abstract void ReplaceIn(DatabaseCollection databases);
    }

    public class Database : MajorObject
    {
        internal Server server;
        public CubeCollection Cubes { get; } = new CubeCollection();
        public DimensionCollection Dimensions { get; } = new DimensionCollection();
        public DataSourceViewCollection DataSourceViews { get; } = new DataSourceViewCollection();

        internal void Attach(Server s)
        {
            server = s;
            foreach (Cube c in Cubes) c.parent = this;
            foreach (DataSourceView v in DataSourceViews) v.parent = this;
        }

        internal override void ReplaceIn(DatabaseCollection databases)
        {
            databases.Replace(this);
        }
    }

    public class DataSourceView : MajorObject
    {
        public DataSet Schema = new DataSet();

        internal override void ReplaceIn(DatabaseCollection databases)
        {
            databases[parent.ID].DataSourceViews.Replace(this);
        }
    }

    public class Cube : MajorObject
    {
        public string DataSourceViewID { get; set; }
        public AnalysisState State { get; set; }
        public DateTime LastProcessed { get; set; }
        public CubeDimensionCollection Dimensions { get; } = new CubeDimensionCollection();
        public MeasureGroupCollection MeasureGroups { get; } = new MeasureGroupCollection();
        public MdxScriptCollection MdxScripts { get; } = new MdxScriptCollection();

        [XmlIgnore]
        public DataSourceView DataSourceView
        {
            get { return parent.DataSourceViews[DataSourceViewID]; }
        }

        // Every measure of every measure group.
        [XmlIgnore]
        public MeasureCollection AllMeasures
        {
            get
            {
                MeasureCollection all = new MeasureCollection();
                foreach (MeasureGroup mg in MeasureGroups)
                    foreach (Measure m in mg.Measures)
                        all.Add(m);
                return all;
            }
        }

        /// <summary>
        /// Processing reads no data here: the type is ignored, the cube is only marked Processed
        /// with the local time, and Update writes it to the store, whereas AMO's Process sends a
        /// processing command to the server.
        /// </summary>
        public void Process(ProcessType type)
        {
            State = AnalysisState.Processed;
            LastProcessed = DateTime.Now;
            Update();
        }

        internal override void ReplaceIn(DatabaseCollection databases)
        {
            databases[parent.ID].Cubes.Replace(this);
        }
    }

    /// <summary>
    /// AMO makes a dimension a major object with its own Update and Process; here it is a plain
    /// named component, so a change to it reaches the store only when its Database is updated.
    /// </summary>
    public class Dimension : NamedComponent
    {
        public DimensionAttribute KeyAttribute { get; set; }
    }

    public class DimensionAttribute : NamedComponent
    {
        public DataItemCollection KeyColumns { get; } = new DataItemCollection();
    }

    public class CubeDimension : NamedComponent
    {
        public CubeDimension() { }

        public CubeDimension(string dimensionId, string name, string id)
        {
            DimensionID = dimensionId;
            Name = name;
            ID = id;
        }

        public string DimensionID { get; set; }
    }

    public class MeasureGroup : NamedComponent
    {
        public MeasureCollection Measures { get; } = new MeasureCollection();
        public MeasureGroupDimensionCollection Dimensions { get; } = new MeasureGroupDimensionCollection();
    }

    public class Measure : NamedComponent
    {
        public Measure() { }

        public Measure(string name, string id)
        {
            Name = name;
            ID = id;
        }

        public string FormatString { get; set; }
        public DataItem Source { get; set; }
        public MeasureDataType DataType { get; set; }
        public AggregationFunction AggregateFunction { get; set; }
    }

    public class RegularMeasureGroupDimension
    {
        public string CubeDimensionID { get; set; }
        public MeasureGroupAttributeCollection Attributes { get; } = new MeasureGroupAttributeCollection();
    }

    public class MeasureGroupAttribute
    {
        public string AttributeID { get; set; }
        public MeasureGroupAttributeType Type { get; set; }
        public DataItemCollection KeyColumns { get; } = new DataItemCollection();
    }

    public class MdxScript : NamedComponent
    {
        public MdxScript() { }

        public MdxScript(string name, string id)
        {
            Name = name;
            ID = id;
        }

        public CommandCollection Commands { get; } = new CommandCollection();
    }

    public class Command
    {
        public Command() { }

        public Command(string text)
        {
            Text = text;
        }

        public string Text { get; set; }
    }

    public class DataItem
    {
        public DataItem() { }

        public DataItem(string tableId, string columnId, OleDbType dataType)
        {
            Source = new ColumnBinding(tableId, columnId);
            DataType = dataType;
        }

        public Binding Source { get; set; }
        public OleDbType DataType { get; set; }
    }

    [XmlInclude(typeof(ColumnBinding))]
    public abstract class Binding
    {
    }

    public class ColumnBinding : Binding
    {
        public ColumnBinding() { }

        public ColumnBinding(string tableId, string columnId)
        {
            TableID = tableId;
            ColumnID = columnId;
        }

        public string TableID { get; set; }
        public string ColumnID { get; set; }
    }

    public class DatabaseCollection : NamedCollection<Database> { }
    public class CubeCollection : NamedCollection<Cube> { }
    public class DimensionCollection : NamedCollection<Dimension> { }
    public class DataSourceViewCollection : NamedCollection<DataSourceView> { }
    public class CubeDimensionCollection : NamedCollection<CubeDimension> { }
    public class MeasureGroupCollection : NamedCollection<MeasureGroup> { }
    public class MeasureCollection : NamedCollection<Measure> { }
    public class MdxScriptCollection : NamedCollection<MdxScript> { }
    public class CommandCollection : Collection<Command> { }
    public class DataItemCollection : Collection<DataItem> { }

    public class MeasureGroupDimensionCollection : Collection<RegularMeasureGroupDimension>
    {
        public RegularMeasureGroupDimension Add(string cubeDimensionId)
        {
            RegularMeasureGroupDimension d = new RegularMeasureGroupDimension { CubeDimensionID = cubeDimensionId };
            Add(d);
            return d;
        }
    }

    public class MeasureGroupAttributeCollection : Collection<MeasureGroupAttribute>
    {
        public MeasureGroupAttribute Add(string attributeId)
        {
            MeasureGroupAttribute a = new MeasureGroupAttribute { AttributeID = attributeId };
            Add(a);
            return a;
        }
    }
}
