using System;
using System.IO;

[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// A test class's own database: points the program's DataDirectory at a new temporary folder, so
/// that ConnectionFactory creates a fresh database file there from the shipped schema and seed data.
/// </summary>
public sealed class TempDatabase : IDisposable
{
    private readonly string directory = Path.Combine(Path.GetTempPath(), "kaigo-test-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;

    public TempDatabase()
    {
        Directory.CreateDirectory(directory);
        AppDomain.CurrentDomain.SetData("DataDirectory", directory);
    }

    public void Dispose()
    {
        AppDomain.CurrentDomain.SetData("DataDirectory", null);
        try
        {
            Directory.Delete(directory, true);
        }
        catch (IOException)
        {
        }
    }
}
