using System;
using System.IO;

[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]

namespace SenderIOTests
{
    /// <summary>
    /// A test class's own database, as tests/TempDatabase.vb: points the program's DataDirectory at a new
    /// temporary folder, so that ConnectionFactory creates a fresh database file there.
    /// </summary>
    public class TempDatabase : IDisposable
    {
        public readonly string Directory = Path.Combine(Path.GetTempPath(), "kaigo-test-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;

        public TempDatabase()
        {
            System.IO.Directory.CreateDirectory(Directory);
            AppDomain.CurrentDomain.SetData("DataDirectory", Directory);
        }

        public void Dispose()
        {
            AppDomain.CurrentDomain.SetData("DataDirectory", null);
            try
            {
                System.IO.Directory.Delete(Directory, true);
            }
            catch (IOException)
            {
            }
        }
    }
}
