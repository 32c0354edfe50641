/*
 * Exercises DynCube against the local database and the XML cube store, both end to end and one
 * handler at a time. xUnit builds a fresh instance for each test, so before every test the
 * constructor puts back the seed store, drops the tables that runs build and deletes summaries
 * above ID 2; Dispose restores the working directory. Each test either runs the program's Main
 * through reflection and reads its console output, or calls CubeFunctions directly. It then checks
 * results through Query and through a new Server connection that reloads the store, so it sees
 * only what was actually written.
 */
extern alias dyncube;
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using dyncube::DynCube;
using SqlCommand = dyncube::System.Data.SqlClient.SqlCommand;
using SqlConnection = dyncube::System.Data.SqlClient.SqlConnection;
using SqlDataAdapter = dyncube::System.Data.SqlClient.SqlDataAdapter;
using Microsoft.AnalysisServices;
using Xunit;

public class DynCubeTests : IDisposable
{
    static readonly string Dir = AppDomain.CurrentDomain.BaseDirectory;
    static readonly string Store = Path.Combine(Dir, "../../.data/dyncube-test-store.xml");
    readonly string cwd = Environment.CurrentDirectory;

    /// <summary>
    /// Overwriting resets the store for each test; moving the working directory to Dir makes
    /// relative paths such as Executed.sql resolve there; removing SummaryID above 2 from both
    /// tables clears rows that tests add, such as summary 3.
    /// </summary>
    public DynCubeTests()
    {
        File.Copy(Path.Combine(Dir, "seed-store.xml"), Store, true);
        Environment.CurrentDirectory = Dir;
        Sql("DELETE FROM SummaryInterval WHERE SummaryID > 2; DELETE FROM Summary WHERE SummaryID > 2; DROP TABLE IF EXISTS FactSales, FactFreight, FactMissing, T1");
    }

    /// <summary>
    /// The working directory is process-wide, so it is put back for whatever runs next.
    /// </summary>
    public void Dispose()
    {
        Environment.CurrentDirectory = cwd;
    }

    /// <summary>
    /// Each call opens its own connection from the SQL connection string, so every statement runs
    /// in a fresh session.
    /// </summary>
    static void Sql(string sql)
    {
        using (SqlConnection conn = new SqlConnection(ConfigurationManager.ConnectionStrings["SQL"].ConnectionString))
        {
            conn.Open();
            GeneralDataAccess.ExecuteNonQuery(sql, conn);
        }
    }

    /// <summary>
    /// Fill makes one table per result set and only the first is returned, so a statement that
    /// yields no result set fails on Tables[0].
    /// </summary>
    static DataTable Query(string sql)
    {
        DataSet ds = new DataSet();
        using (SqlConnection conn = new SqlConnection(ConfigurationManager.ConnectionStrings["SQL"].ConnectionString))
        {
            conn.Open();
            new SqlDataAdapter(new SqlCommand(sql, conn)).Fill(ds);
        }
        return ds.Tables[0];
    }

    /// <summary>
    /// Main is looked up as a non-public static method of DynCube.Program; console output goes to a
    /// StringWriter, and the old writer comes back in finally even when Main throws, which Invoke
    /// surfaces as a TargetInvocationException.
    /// </summary>
    static string RunProgram(params string[] args)
    {
        StringWriter output = new StringWriter();
        TextWriter old = Console.Out;
        Console.SetOut(output);
        try
        {
            typeof(CubeFunctions).Assembly.GetType("DynCube.Program")
                .GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static)
                .Invoke(null, new object[] { args });
        }
        finally
        {
            Console.SetOut(old);
        }
        return output.ToString();
    }

    /// <summary>
    /// The stub ignores the connection string and loads the store file afresh, so a new Server
    /// shows only what has been written, not objects held by another Server.
    /// </summary>
    static Server Connect()
    {
        Server s = new Server();
        s.Connect("Data Source=localhost");
        return s;
    }

    static Cube SalesCube(Server s)
    {
        return s.Databases["NorthwindOLAP"].Cubes["Sales"];
    }

    /// <summary>
    /// Sorting makes the comparisons independent of collection order.
    /// </summary>
    static string[] Names<T>(IEnumerable<T> items) where T : NamedComponent
    {
        return items.Select(i => i.Name).OrderBy(n => n).ToArray();
    }

    /// <summary>
    /// Builds summary 7 for table FactX, with one interval row per argument numbered from 100 and
    /// linked through the SummaryIntervals relation; Summary("A", "B") gives intervals 100=A and
    /// 101=B. Only the summary row is returned.
    /// </summary>
    static DataRow Summary(params string[] intervals)
    {
        DataSet ds = new DataSet();
        DataTable sums = ds.Tables.Add();
        sums.Columns.Add("SummaryID", typeof(int));
        sums.Columns.Add("FactTableName");
        DataTable ivs = ds.Tables.Add();
        ivs.Columns.Add("SummaryID", typeof(int));
        ivs.Columns.Add("IntervalID", typeof(int));
        ivs.Columns.Add("ColumnName");
        ds.Relations.Add("SummaryIntervals", sums.Columns[0], ivs.Columns[0]);
        DataRow sum = sums.Rows.Add(7, "FactX");
        for (int i = 0; i < intervals.Length; i++)
            ivs.Rows.Add(7, 100 + i, intervals[i]);
        return sum;
    }

    static CubeDefinitionCollection Parse(string template)
    {
        CubeDefinitionCollection info = new CubeDefinitionCollection();
        CubeFunctions.ParseCubeDefinition(template, info);
        return info;
    }

    [Fact]
    public void FullRunBuildsTheFactTablesAndChangesEachCubeToItsTemplate()
    {
        string output = RunProgram("x");

        Assert.DoesNotContain("exception", output);
        Assert.Equal(10, Query("SELECT * FROM FactSales").Rows.Count);
        // The cell is compared as a boxed decimal, so the column must come back as decimal for
        // Equal to pass.
        Assert.Equal(4705.50m, Query("SELECT Sales1998 FROM FactSales WHERE CustomerID = 'VINET' AND EmployeeID = 7").Rows[0][0]);
        string executed = File.ReadAllText("Executed.sql");
        Assert.Equal(4, Regex.Matches(executed, "-{64}").Count);
        Assert.Contains("INSERT INTO FactFreight", executed);

        Server s = Connect();
        Cube sales = SalesCube(s);
        Assert.Equal(new[] { "Customer", "Employee" }, Names(sales.Dimensions));
        Assert.Equal(new[] { "Order Lines", "Sales1996", "Sales1997", "Sales1998" }, Names(sales.AllMeasures));
        string mdx = sales.MdxScripts[0].Commands[0].Text;
        Assert.Contains("[Growth] AS [Measures].[Sales1998] - [Measures].[Sales1997], FORMAT_STRING = \"#,#.00\", VISIBLE = 1;", mdx);
        Assert.DoesNotContain("Net Sales", mdx);
        Assert.Equal(AnalysisState.Processed, sales.State);
        // The data source view must gain a relation whose child table is FactSales.
        Assert.Contains("FactSales", sales.DataSourceView.Schema.Relations.Cast<DataRelation>().Select(r => r.ChildTable.TableName));

        Cube shipping = s.Databases["NorthwindOLAP"].Cubes["Shipping"];
        Assert.Equal(new[] { "Handled By", "Shipper" }, Names(shipping.Dimensions));
        Assert.Equal(AggregationFunction.Count, shipping.AllMeasures["Orders"].AggregateFunction);
    }

    [Fact]
    public void FactOnlyRunsTheSqlAndLeavesTheCubes()
    {
        string before = File.ReadAllText(Store);
        RunProgram("x", "FactOnly");
        Assert.Equal(11, Query("SELECT * FROM FactFreight").Rows.Count);
        Assert.Equal(before, File.ReadAllText(Store));
    }

    [Fact]
    public void AFailingSummaryIsReportedAndTheOthersStillFinish()
    {
        // Summary 3 points at a template whose failure, SQLTemplate.Missing.sql, must be reported
        // while the run still reaches its end and the Sales cube keeps its dimensions.
        Sql("INSERT INTO Summary VALUES (3, 'FactMissing', 'Missing', 'NorthwindOLAP')");
        string output = RunProgram("x");
        Assert.Contains("BuildCubes encountered exception", output);
        Assert.Contains("SQLTemplate.Missing.sql", output);
        Assert.Contains("Ended DynCube", output);
        Assert.Equal(new[] { "Customer", "Employee" }, Names(SalesCube(Connect()).Dimensions));
    }

    [Fact]
    public void AFailureInsideTheCubeTransactionLeavesTheStoreAsItWas()
    {
        string before = File.ReadAllText(Store);
        DataTable sums = new DataTable();
        sums.Columns.Add("OLAPDBName");
        sums.Columns.Add("CubeName");
        DataRow sum = sums.Rows.Add("NorthwindOLAP", "Sales");
        // The measure and calculated member handlers never run: the unknown dimension fails first.
        CubeDefinitionCollection info = Parse("<!CUBE(dimension|Region|RegionID|FactSales|NoSuchDimension||)/>");
        Assert.ThrowsAny<Exception>(() => CubeFunctions.HandleCubeInfo(sum, info));
        // Identical store text shows that nothing the handlers did before the failure was written.
        Assert.Equal(before, File.ReadAllText(Store));
    }

    [Fact]
    public void PerformSubsFillsPlaceholdersAndRepeatsTheIntervalLoop()
    {
        CubeDefinitionCollection info = new CubeDefinitionCollection();
        // The lower-case table_name tag shows tags match regardless of case; the body between
        // FOREACH_INTERVAL and NEXT repeats once per interval, giving [100=A][101=B], and the CUBE
        // tag leaves the text and lands in info as measure M.
        string sql = CubeFunctions.PerformSubs(Summary("A", "B"),
            "<!table_name/> <!SUMMARY_ID/>:<!FOREACH_INTERVAL/>[<!INTERVAL_ID/>=<!INTERVAL_NAME/>]<!NEXT/>.<!CUBE(measure|M)/>", info);
        Assert.Equal("FactX 7:[100=A][101=B].", sql);
        Assert.Equal("M", info.Single().Name);

        // With no intervals the loop body is left out entirely, giving "FactX:.", and a null
        // collection is accepted when no CUBE tag appears.
        Assert.Equal("FactX:.", CubeFunctions.PerformSubs(Summary(), "<!TABLE_NAME/>:<!FOREACH_INTERVAL/>x<!NEXT/>.", null));
    }

    [Fact]
    public void CubeTagsGiveTheirTypeAndArguments()
    {
        // A measure's second argument is its fact table and its source column is its own name,
        // while a dimension gives its source column second; a custom measure gets IsCustom and no
        // fact table.
        CubeDefinitionCollection info = Parse(
            "<!CUBE(Dimension|D|Col|dbo.F|Dim|Attr|MG)/><!CUBE(measure|M|F|MG|#,#|sum)/>" +
            "<!CUBE(calcmember|C|[a]+[b]|0.0)/><!CUBE(custom measure|Keep)/>");
        CubeDefinitionItem d = info[0], m = info[1], c = info[2], k = info[3];
        Assert.Equal(new object[] { CubeDefinitionType.Dimension, "D", "Col", "dbo.F", "Dim", "Attr", "MG" },
            new object[] { d.DefinitionType, d.Name, d.SourceColumn, d.FactTableName, d.DimensionName, d.AttributeName, d.MeasureGroupName });
        Assert.Equal(new object[] { CubeDefinitionType.Measure, "M", "M", "F", "MG", "#,#", "sum" },
            new object[] { m.DefinitionType, m.Name, m.SourceColumn, m.FactTableName, m.MeasureGroupName, m.FormatString, m.AggregationType });
        Assert.Equal(new object[] { CubeDefinitionType.CalcMember, "C", "[a]+[b]", "0.0" },
            new object[] { c.DefinitionType, c.Name, c.Formula, c.FormatString });
        Assert.True(k.IsCustom);
        Assert.Equal(CubeDefinitionType.Measure, k.DefinitionType);
        Assert.Null(k.FactTableName);
        // "dimension" is looked for first, so it decides a type that names two.
        Assert.Equal(CubeDefinitionType.Dimension, Parse("<!CUBE(measure dimension|X)/>")[0].DefinitionType);
        // A type naming neither dimension, measure nor calcmember throws.
        Assert.Throws<InvalidOperationException>(() => Parse("<!CUBE(kpi|X)/>"));
        // Name lookup in this collection ignores case, unlike the store's NamedCollection.
        Assert.True(info.ContainsName("keep"));
        Assert.False(info.ContainsName("Other"));
    }

    [Fact]
    public void AggregationIsMatchedSumThenDistinctThenCount()
    {
        Server s = Connect();
        Cube sales = SalesCube(s);
        // distinctcount contains count, so A coming out as DistinctCount shows distinct is tried
        // first; C, given no aggregation, falls to Sum.
        CubeDefinitionCollection info = Parse("<!CUBE(measure|Sales1997|FactSales)/><!CUBE(measure|A|FactSales|||distinctcount)/>" +
            "<!CUBE(measure|B|FactSales|||count)/><!CUBE(measure|C|FactSales)/>");
        CubeFunctions.HandleMeasures(s.Databases["NorthwindOLAP"], sales, info);
        Assert.Equal(AggregationFunction.DistinctCount, sales.AllMeasures["A"].AggregateFunction);
        Assert.Equal(AggregationFunction.Count, sales.AllMeasures["B"].AggregateFunction);
        Assert.Equal(AggregationFunction.Sum, sales.AllMeasures["C"].AggregateFunction);
        // An aggregation other than sum, distinctcount or count throws.
        Assert.Throws<InvalidOperationException>(() =>
            CubeFunctions.HandleMeasures(s.Databases["NorthwindOLAP"], sales, Parse("<!CUBE(measure|D|FactSales|||avg)/>")));
    }

    [Fact]
    public void BatchesAreSplitOnGoWithCrLfOnly()
    {
        // Each GO on its own CRLF line ends a batch, so the CREATE runs before the INSERT.
        Sql("CREATE TABLE T1 (a int)\r\nGO\r\nINSERT INTO T1 VALUES (1)\r\nGO\r\n");
        Assert.Equal(1, Query("SELECT * FROM T1").Rows.Count);
        // With bare line feeds the text is not split, so the GO lines reach the server as SQL and
        // the call fails.
        Assert.ThrowsAny<Exception>(() => Sql("INSERT INTO T1 VALUES (2)\nGO\nINSERT INTO T1 VALUES (3)\n"));
    }

    [Fact]
    public void HandlersAddAndRemoveAndSaveOnlyWhenSomethingChanged()
    {
        Server s = Connect();
        Database db = s.Databases["NorthwindOLAP"];
        Cube sales = SalesCube(s);
        CubeDefinitionCollection same = Parse("<!CUBE(dimension|Customer|x|FactSales|Customers)/><!CUBE(dimension|Promotion|x|FactSales|Promotions)/>" +
            "<!CUBE(custom measure|Sales1997)/><!CUBE(custom measure|Discount)/><!CUBE(custom measure|Order Lines)/><!CUBE(calcmember|Net Sales|1)/>" +
            "<!CUBE(measure|sales1997|FactSales)/>");
        DateTime written = File.GetLastWriteTimeUtc(Store);
        // The pause lets a write, had one happened, carry a later time than the one taken above,
        // which must not move.
        System.Threading.Thread.Sleep(20);
        CubeFunctions.HandleDimensions(db, sales, same);
        CubeFunctions.HandleMeasures(db, sales, same);
        CubeFunctions.HandleCalculatedMembers(db, sales, same);
        Assert.Equal(written, File.GetLastWriteTimeUtc(Store));

        // Only Employee, in measure group Fact Sales, and the measures Sales1997 and Net may
        // remain afterwards; the other dimensions and measures must go.
        CubeDefinitionCollection changed = Parse("<!CUBE(dimension|Employee|EmployeeID|FactSales|Employees||Fact Sales)/>" +
            "<!CUBE(measure|Sales1997|FactSales)/><!CUBE(measure|Net|FactSales)/><!CUBE(calcmember|Twice|[Measures].[Net] * 2)/>");
        CubeFunctions.HandleDimensions(db, sales, changed);
        CubeFunctions.HandleMeasures(db, sales, changed);
        CubeFunctions.HandleCalculatedMembers(db, sales, changed);

        // A new connection reloads the store, so these checks see only what the handlers saved.
        Cube saved = SalesCube(Connect());
        Assert.Equal(new[] { "Employee" }, Names(saved.Dimensions));
        Assert.Equal("Employees", saved.Dimensions[0].DimensionID);
        // The key attribute takes the ID Employees, the dimension named in the tag, and is bound
        // to FactSales.EmployeeID.
        MeasureGroupAttribute key = saved.MeasureGroups["Fact Sales"].Dimensions.Single(d => d.CubeDimensionID == "Employee").Attributes[0];
        ColumnBinding bound = (ColumnBinding)key.KeyColumns.Single().Source;
        Assert.Equal(new[] { "Employees", "FactSales", "EmployeeID" }, new[] { key.AttributeID, bound.TableID, bound.ColumnID });
        Assert.Equal(new[] { "Net", "Sales1997" }, Names(saved.AllMeasures));
        // With no format given the member carries no FORMAT_STRING, and no other member is left in
        // the script.
        Assert.Equal("CALCULATE;\n\nCREATE MEMBER CURRENTCUBE.[MEASURES].[Twice] AS [Measures].[Net] * 2, VISIBLE = 1;", saved.MdxScripts[0].Commands[0].Text);
        // Adding a measure also adds its column to the fact table in the data source view.
        Assert.True(saved.DataSourceView.Schema.Tables["FactSales"].Columns.Contains("Net"));

        // The removed Customer dimension comes back; its relation is still in the view.
        CubeFunctions.HandleDimensions(db, sales, Parse("<!CUBE(dimension|Employee|EmployeeID|FactSales|Employees)/><!CUBE(dimension|Customer|CustomerID|FactSales|Customers)/>"));
        Assert.Equal(new[] { "Customer", "Employee" }, Names(SalesCube(Connect()).Dimensions));
    }
}
