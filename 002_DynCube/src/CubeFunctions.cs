/*
 * Brings an Analysis Services cube in line with a list of CUBE definitions, and pulls those
 * definitions out of SQL templates. PerformSubs fills in summary placeholders and expands interval
 * loops, then ParseCubeDefinition strips the CUBE tags, leaving runnable SQL and a filled list.
 * HandleCubeInfo opens a server transaction and runs the dimension, measure and calculated member
 * handlers in that order on one cube. Each handler adds definitions the cube lacks and removes
 * cube objects whose names are absent from the list. It saves only when something changed. After
 * commit the cube is fully processed.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Data;
using System.Data.OleDb;
using System.Configuration;
using System.Text.RegularExpressions;
using Microsoft.AnalysisServices;

namespace DynCube
{
    public sealed class CubeFunctions
    {
        /// <summary>
        /// Removal candidates are gathered before anything is added, so a measure created in this
        /// call can never be removed by it. Names are compared without regard to case.
        /// </summary>
        public static void HandleMeasures(Database db, Cube c, CubeDefinitionCollection oCubeInfo)
        {
            bool bFound, bDirty = false;
            List<Measure> oMeasToRemove = new List<Measure>();

            // reflect existing state...
            foreach (Measure msr in c.AllMeasures)
            {
                if (!oCubeInfo.ContainsName(msr.Name))
                {
                    oMeasToRemove.Add(msr);
                }
            }

            foreach (CubeDefinitionItem cdef in oCubeInfo)
            {
                if (!cdef.IsCustom && cdef.DefinitionType == CubeDefinitionType.Measure)
                {
                    bFound = false;
                    foreach (Measure msr in c.AllMeasures)
                    {
                        if (String.Compare(msr.Name, cdef.Name, true) == 0)
                        {
                            bFound = true;
                            break;
                        }
                    }

                    if (!bFound)
                    {
                        DataSet ds = c.DataSourceView.Schema;
                        // View table names use an underscore where the definition has a dot, e.g.
                        // "dbo.Fact" becomes "dbo_Fact"; a name that finds no table leaves dt
                        // null.
                        DataTable dt = ds.Tables[cdef.FactTableName.Replace(".", "_")];
                        // The column is added to the view's schema so that the DataItem binding
                        // below can name it; the view is written back only through
                        // DataSourceView.Update at the end.
                        if (!dt.Columns.Contains(cdef.SourceColumn))
                            dt.Columns.Add(cdef.SourceColumn, typeof(decimal));

                        Measure m = new Measure(cdef.Name, cdef.Name);
                        m.FormatString = cdef.FormatString;
                        m.Source = new DataItem(cdef.FactTableName.Replace(".", "_"), cdef.SourceColumn, OleDbType.Double);
                        // Every new measure gets a Currency data type and a Double source binding,
                        // whatever the definition says.
                        m.DataType = MeasureDataType.Currency;

                        // Aggregation is matched by substring in this order, so "distinctcount"
                        // is found as "distinct" before "count".
                        if (String.IsNullOrEmpty(cdef.AggregationType))
                            m.AggregateFunction = AggregationFunction.Sum;
                        else if (cdef.AggregationType.ToLower().IndexOf("sum") >= 0)
                            m.AggregateFunction = AggregationFunction.Sum;
                        else if(cdef.AggregationType.ToLower().IndexOf("distinct") >= 0)
                            m.AggregateFunction = AggregationFunction.DistinctCount;
                        else if (cdef.AggregationType.ToLower().IndexOf("count") >= 0)
                            m.AggregateFunction = AggregationFunction.Count;
                        else
                            throw new InvalidOperationException("Unknown aggregation type passed to CUBE tag.");

                        // add measure to correct measuregroup
                        if (!String.IsNullOrEmpty(cdef.MeasureGroupName))
                            c.MeasureGroups[cdef.MeasureGroupName].Measures.Add(m);
                        else
                            // add the measure to the "primary" measure group, which is the first one
                            c.MeasureGroups[0].Measures.Add(m);

                        bDirty = true;
                    }
                }
            }

            // remove non-existing ones
            foreach (Measure msr in oMeasToRemove)
            {
                // A measure is removed from the first group found holding it, and the search then
                // moves to the next measure.
                foreach (MeasureGroup mg in c.MeasureGroups)
                {
                    if (mg.Measures.Contains(msr))
                    {
                        mg.Measures.Remove(msr);
                        bDirty = true;
                        break;
                    }
                }
            }

            if (bDirty)
            {
                // The view carries the columns the new bindings name, so it is saved before the
                // cube itself.
                c.DataSourceView.Update();
                c.Update(UpdateOptions.ExpandFull);
            }
        }

        public static void HandleCalculatedMembers(Database db, Cube c, CubeDefinitionCollection oCubeInfo)
        {
            bool bFound, bDirty = false;
            // Captures the member name as n from statements of the form CREATE MEMBER
            // CURRENTCUBE.[MEASURES].[name] AS ... up to the first semicolon, across line breaks.
            Regex oCalcMemberRegex = new Regex(@"CREATE\s+MEMBER\s+CURRENTCUBE.\[?MEASURES\]?.\[?(?<n>.*?)\]?\s+AS\s+(?:.|\n)*?;", RegexOptions.IgnoreCase);

            // reflect existing state...
            string sExisting = "";
            // Only the first command of the first MDX script is read and written.
            if (c.MdxScripts.Count > 0)
                if (c.MdxScripts[0].Commands.Count > 0)
                    sExisting = c.MdxScripts[0].Commands[0].Text;

            // An empty or absent script starts from a bare CALCULATE statement.
            if (String.IsNullOrEmpty(sExisting))
                sExisting = "CALCULATE;\n";
            // Matches come from the text as it was before any additions, so members appended below
            // are neither seen as found nor removed in this call.
            MatchCollection mc = oCalcMemberRegex.Matches(sExisting);

            foreach (CubeDefinitionItem cdef in oCubeInfo)
            {
                if (!cdef.IsCustom && cdef.DefinitionType == CubeDefinitionType.CalcMember)
                {
                    bFound = false;
                    foreach (Match mat in mc)
                    {
                        if (String.Compare(mat.Groups["n"].Value, cdef.Name, true) == 0)
                        {
                            bFound = true;
                            break;
                        }
                    }

                    if (!bFound)
                    {
                        // E.g. name Margin, formula [Measures].[A]-[Measures].[B] and format #,0
                        // append: CREATE MEMBER CURRENTCUBE.[MEASURES].[Margin] AS
                        // [Measures].[A]-[Measures].[B], FORMAT_STRING = "#,0", VISIBLE = 1;
                        sExisting += "\nCREATE MEMBER CURRENTCUBE.[MEASURES].[" + cdef.Name + "] AS " +
                            cdef.Formula + ", ";
                        if (!String.IsNullOrEmpty(cdef.FormatString))
                            sExisting += "FORMAT_STRING = \"" + cdef.FormatString + "\", ";
                        sExisting += "VISIBLE = 1;";
                        bDirty = true;
                    }
                }
            }

            foreach (Match mat in mc)
            {
                if (!oCubeInfo.ContainsName(mat.Groups["n"].Value))
                {
                    // Removal is a plain text replace of the whole matched statement, so every
                    // identical copy of that text goes.
                    sExisting = sExisting.Replace(mat.Value, "");
                    bDirty = true;
                }
            }

            if (bDirty)
            {
                // The text goes back into the slot it was read from; a missing script or command
                // is created.
                if (c.MdxScripts.Count > 0)
                {
                    if (c.MdxScripts[0].Commands.Count > 0)
                    {
                        c.MdxScripts[0].Commands[0].Text = sExisting;
                    }
                    else
                    {
                        c.MdxScripts[0].Commands.Add(new Command(sExisting));
                    }
                }
                else
                {
                    c.MdxScripts.Add(new MdxScript("CalcMembers", "CalcMembers"));
                    c.MdxScripts[0].Commands.Add(new Command(sExisting));
                }

                c.Update(UpdateOptions.ExpandFull);
            }
        }

        /// <summary>
        /// Dimensions in the cube whose names are missing from the list are removed. Each
        /// non-custom Dimension definition the cube lacks is bound to its fact table through a new
        /// view relation and a granularity attribute.
        /// </summary>
        public static void HandleDimensions(Database db, Cube c, CubeDefinitionCollection oCubeInfo)
        {
            bool bDirty = false;
            List<CubeDimension> oDimsToRemove = new List<CubeDimension>();

            // 1. Add non-existing ones
            // 2. Remove existing ones, which are no longer required.

            // reflect existing state...
            foreach (CubeDimension cd in c.Dimensions)
            {
                if (!oCubeInfo.ContainsName(cd.Name))
                {
                    oDimsToRemove.Add(cd);
                }
            }

            foreach (CubeDefinitionItem cdef in oCubeInfo)
            {
                if (!cdef.IsCustom && cdef.DefinitionType == CubeDefinitionType.Dimension)
                {
                    // Matched by name against the cube's dimensions, not the database's.
                    if (!c.Dimensions.ContainsName(cdef.Name))
                    {
                        DataSet ds = c.DataSourceView.Schema;
                        DataTable dt = ds.Tables[cdef.FactTableName.Replace(".", "_")];

                        // seek the dimension's table that has the required key column
                        DimensionAttribute ka = db.Dimensions[cdef.DimensionName].KeyAttribute;
                        // The cast requires the key attribute's first key column to be bound to a
                        // table column. Its TableID and ColumnID then locate that column in the
                        // view's schema DataSet.
                        ColumnBinding cb = (ColumnBinding)ka.KeyColumns[0].Source;
                        DataColumn dcDimTbl = ds.Tables[cb.TableID].Columns[cb.ColumnID];

                        if (!dt.Columns.Contains(cdef.SourceColumn))
                            dt.Columns.Add(cdef.SourceColumn, dcDimTbl.DataType);
                        DataColumn dcFact = dt.Columns[cdef.SourceColumn];

                        // finally create the relation, unless the view holds it already (a
                        // dimension removed earlier leaves its relation in place)
                        bool bRelFound = false;
                        foreach (DataRelation dr in dcFact.Table.ParentRelations)
                            if (dr.ParentColumns[0] == dcDimTbl && dr.ChildColumns[0] == dcFact)
                                bRelFound = true;
                        if (!bRelFound)
                            ds.Relations.Add(dcDimTbl, dcFact);

                        // add a new dimension from core dimensions list...
                        CubeDimension cd = new CubeDimension(cdef.DimensionName, cdef.Name, cdef.Name);
                        c.Dimensions.Add(cd);

                        // add dimension to correct measuregroup/fact
                        RegularMeasureGroupDimension d;
                        if (!String.IsNullOrEmpty(cdef.MeasureGroupName))
                            d = c.MeasureGroups[cdef.MeasureGroupName].Dimensions.Add(cdef.Name);
                        else
                            // add the dimension to the "primary" measure group, which is the first one
                            d = c.MeasureGroups[0].Dimensions.Add(cdef.Name);

                        // setup key attribute, bound to the fact table's column
                        MeasureGroupAttribute mga = d.Attributes.Add(ka.ID);
                        mga.KeyColumns.Add(new DataItem(dt.TableName, cdef.SourceColumn, ka.KeyColumns[0].DataType));
                        mga.Type = MeasureGroupAttributeType.Granularity;

                        // The extra attribute is added by name alone, with no key columns set
                        // here.
                        if (!String.IsNullOrEmpty(cdef.AttributeName))
                        {
                            // add an additional attribute if required...
                            d.Attributes.Add(cdef.AttributeName);
                        }

                        bDirty = true;
                    }
                }
            }

            // remove non-existing ones
            foreach(CubeDimension cd in oDimsToRemove)
            {
                // Relations in the view are left as they are when the dimension goes.
                c.Dimensions.Remove(cd);
                bDirty = true;
            }

            if (bDirty)
            {
                c.DataSourceView.Update();
                c.Update(UpdateOptions.ExpandFull);
            }
        }

        /// <summary>
        /// Database and cube are named by the OLAPDBName and CubeName columns of the summary row,
        /// and the server by the SSAS connection string. Any failure inside the transaction rolls
        /// it back, disconnects and rethrows.
        /// </summary>
        public static void HandleCubeInfo(DataRow sum, CubeDefinitionCollection oCubeInfo)
        {
            Cube c;
            Microsoft.AnalysisServices.Server oServer = new Microsoft.AnalysisServices.Server();

            string SSAS = ConfigurationManager.ConnectionStrings["SSAS"].ConnectionString;
            oServer.Connect(SSAS);

            oServer.BeginTransaction();
            try
            {
                Database db = oServer.Databases[sum["OLAPDBName"].ToString()];
                c = db.Cubes[sum["CubeName"].ToString()];

                HandleDimensions(db, c, oCubeInfo);
                HandleMeasures(db, c, oCubeInfo);
                HandleCalculatedMembers(db, c, oCubeInfo);

                oServer.CommitTransaction();
            }
            catch (Exception)
            {
                oServer.RollbackTransaction();
                oServer.Disconnect();
                throw;
            }

            // Processing runs after the commit and outside the try block, so a processing failure
            // does not undo the committed structure changes.
            c.Process(ProcessType.ProcessFull);
            oServer.Disconnect();
        }

        /// <summary>
        /// Placeholder tags match without regard to case. With a null list the template must hold
        /// no CUBE tags, since every parsed tag is added to the list.
        /// </summary>
        public static string PerformSubs(DataRow sum, string sTempl, CubeDefinitionCollection oCubeInfo)
        { // replace known keywords with values from Summary metadata
            Regex oTableRegex = new Regex(@"<!TABLE_NAME/>", RegexOptions.IgnoreCase);
            sTempl = oTableRegex.Replace(sTempl, sum["FactTableName"].ToString());

            Regex oSumRegex = new Regex(@"<!SUMMARY_ID/>", RegexOptions.IgnoreCase);
            sTempl = oSumRegex.Replace(sTempl, sum["SummaryID"].ToString());

            Regex oFERegex = new Regex(@"<!FOREACH_INTERVAL/>(?<b>(?:.|\n)*?)<!NEXT/>", RegexOptions.IgnoreCase);
            // Each FOREACH_INTERVAL block repeats once per interval row reached through the
            // SummaryIntervals relation. E.g. intervals with ColumnName Q1 and Q2 turn the body
            // "<!INTERVAL_NAME/>," into "Q1,Q2,". No interval rows remove the block.
            foreach (Match mat in oFERegex.Matches(sTempl))
            {
                Regex oSI1Regex = new Regex(@"<!INTERVAL_ID/>", RegexOptions.IgnoreCase);
                Regex oSI2Regex = new Regex(@"<!INTERVAL_NAME/>", RegexOptions.IgnoreCase);
                StringBuilder sb = new StringBuilder();
                DataRow[] drs = sum.GetChildRows("SummaryIntervals");

                for(int j=0; j< drs.Length; j++)
                {
                    DataRow dr = drs[j];
                    string msTempl = mat.Groups["b"].Value;
                    msTempl = oSI1Regex.Replace(msTempl, dr["IntervalID"].ToString());
                    msTempl = oSI2Regex.Replace(msTempl, dr["ColumnName"].ToString());

                    sb.Append(msTempl);
                }

                // The whole matched text, markers included, is replaced, along with any identical
                // copies of it.
                sTempl = sTempl.Replace(mat.Value, sb.ToString());
            }

            return ParseCubeDefinition(sTempl, oCubeInfo);
        }

        public static string ParseCubeDefinition(string sTempl, CubeDefinitionCollection oCubeInfo)
        {
            // a1 and a2 are required and up to five more pipe-separated groups may follow. E.g.
            // <!CUBE(Measure|Sales|dbo.Fact|Main|#,0|sum)/> gives a1 Measure, a2 Sales, a3
            // dbo.Fact, a4 Main, a5 #,0 and a6 sum.
            Regex oMeasureRootRegex = new Regex(@"<!CUBE\((?<a1>.*?)\|(?<a2>.*?)(?:\|(?<a3>.*?))?(?:\|(?<a4>.*?))?(?:\|(?<a5>.*?))?(?:\|(?<a6>.*?))?(?:\|(?<a7>.*?))?\)/>", RegexOptions.IgnoreCase);

            foreach (Match mat in oMeasureRootRegex.Matches(sTempl))
            {
                oCubeInfo.Add(new CubeDefinitionItem(mat));
                // Items are added in tag order, and each tag is cut from the SQL that is returned.
                sTempl = sTempl.Replace(mat.Value, "");
            }

            return sTempl;
        }
    }
}
