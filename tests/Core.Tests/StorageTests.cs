/*
 * Tests LORVATRO.Storage.Configuration in a new random folder under the temp directory. The first
 * test stores a main config file and a tab file into a zip. It then loads that zip into a separate
 * output folder and checks the returned names, the main entry and a tab file's text. The second
 * expects storing a path that does not exist to return false.
 */
using System.Collections;
using System.IO;
using LORVATRO.Storage;
using Xunit;

// A configuration and its tab files go into a .zip and come back out.
public class StorageTests
{
    [Fact]
    public void A_stored_configuration_loads_back_with_its_files_and_main_entry()
    {
        string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Directory.CreateDirectory(dir);
        string main = Path.Combine(dir, "Setup.config"), tab = Path.Combine(dir, "config_1.xml");
        File.WriteAllText(main, "<config/>");
        File.WriteAllText(tab, "<tab>1</tab>");
        string zip = Path.Combine(dir, "Setup.zip");
        Assert.True(new Configuration().StoreConfiguration(new ArrayList { main, tab }, zip));

        string outDir = Path.Combine(dir, "out");
        Directory.CreateDirectory(outDir);
        var files = new ArrayList(); string configFile = "";
        Assert.True(new Configuration().LoadConfiguration(zip, ref files, outDir, ref configFile));

        // The loaded list holds bare file names, not full paths, in the order the files were
        // stored.
        Assert.Equal(new[] { "Setup.config", "config_1.xml" }, files.ToArray());
        // Only the end of configFile is checked, so the folder it points into is left open.
        Assert.EndsWith("Setup.config", configFile);
        Assert.Equal("<tab>1</tab>", File.ReadAllText(Path.Combine(outDir, "config_1.xml")));
    }

    [Fact]
    public void Storing_a_missing_file_reports_false()
    {
        string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Directory.CreateDirectory(dir);
        // The file in this list was never created, which is the only reason the store should fail.
        Assert.False(new Configuration().StoreConfiguration(new ArrayList { Path.Combine(dir, "nope.xml") }, Path.Combine(dir, "x.zip")));
    }
}
