// Stand-in for the Microsoft.AnalysisServices (AMO) client library: no Analysis Services server
// runs here. The server's databases live in an XML store file named by the appSettings key
// "AnalysisServicesStore" (a relative path is taken from the program's folder). Connect loads the
// store and Disconnect lets it go; a major object's Update, and CommitTransaction, write the
// objects they carry into the store; RollbackTransaction drops pending changes; Process records
// the processing.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Xml.Serialization;

namespace Microsoft.AnalysisServices
{
    public enum UpdateOptions { Default, ExpandFull, AlterDependents }
    public enum ProcessType { ProcessDefault, ProcessFull, ProcessData, ProcessIndexes, ProcessClear }
    public enum AnalysisState { Unprocessed, Processed }

    [XmlRoot("Server")]
    public class Store
    {
        public DatabaseCollection Databases = new DatabaseCollection();
    }

    public class Server
    {
        static readonly object storeLock = new object();
        readonly List<MajorObject> pending = new List<MajorObject>();
        bool inTransaction;
        DatabaseCollection databases;

        public DatabaseCollection Databases
        {
            get { return databases; }
        }

        public void Connect(string connectionString)
        {
            databases = Load().Databases;
            foreach (Database db in databases)
                db.Attach(this);
        }

        // Ends the session: the loaded databases and any pending changes are let go.
        public void Disconnect()
        {
            pending.Clear();
            inTransaction = false;
            databases = null;
        }

        public void BeginTransaction()
        {
            pending.Clear();
            inTransaction = true;
        }

        public void CommitTransaction()
        {
            Write(pending);
            pending.Clear();
            inTransaction = false;
        }

        public void RollbackTransaction()
        {
            pending.Clear();
            inTransaction = false;
            Connect(null);
        }

        internal void Submit(MajorObject o)
        {
            if (inTransaction)
            {
                if (!pending.Contains(o))
                    pending.Add(o);
            }
            else
                Write(new[] { o });
        }

        static string StorePath
        {
            get
            {
                string path = ConfigurationManager.AppSettings["AnalysisServicesStore"];
                if (String.IsNullOrEmpty(path))
                    throw new InvalidOperationException("The setting AnalysisServicesStore names no store file.");
                return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, path);
            }
        }

        static Store Load()
        {
            lock (storeLock)
            {
                using (FileStream fs = File.OpenRead(StorePath))
                    return (Store)new XmlSerializer(typeof(Store)).Deserialize(fs);
            }
        }

        // Each object replaces the one with its ID in a fresh copy of the store, so that sessions
        // that changed other objects keep their changes.
        static void Write(IEnumerable<MajorObject> objects)
        {
            lock (storeLock)
            {
                Store store = Load();
                foreach (MajorObject o in objects)
                    o.ReplaceIn(store.Databases);
                string tmp = StorePath + ".tmp";
                using (FileStream fs = File.Create(tmp))
                    new XmlSerializer(typeof(Store)).Serialize(fs, store);
                File.Copy(tmp, StorePath, true);
                File.Delete(tmp);
            }
        }
    }
}
