/*
 * Checks the login office lookup, the office and comparison folder helpers, writing a sender CSV
 * file and reading it back, and copying and moving single files. xUnit makes a new instance per
 * test, and the constructor calls Dispose, so both program folders are gone before each test and
 * again after it. The TempDatabase field supplies a fresh database, plus a scratch folder for
 * files that do not belong under the program folders.
 */
using System;
using System.Collections;
using System.IO;
using System.Text;
using Business.Ledger.MOffice;
using Business.Ledger.MOffice.TO;
using Business.Sender.IO;
using Business.Sender.TO;
using Util;
using Util.Info;
using Xunit;

namespace SenderIOTests
{
    /// <summary>
    /// 003's sender folders and files for the login office that this project's config names (1234567890,
    /// seeded in 04_Office.sql), under the program's Work and DataSend folders, which each test removes.
    /// </summary>
    public class SenderIOTest : IDisposable
    {
        /// <summary>
        /// The written file is decoded as Shift_JIS so that the full-width text in the first data
        /// line compares equal.
        /// </summary>
        private static readonly Encoding ShiftJis = Encoding.GetEncoding("Shift_JIS");

        private readonly TempDatabase db = new TempDatabase();
        private readonly string workDir = ApplicationInfo.GetInstance().GetWorkDirectory();
        private readonly string dataSendDir = ApplicationInfo.GetInstance().GetDataSendDirectory();

        public SenderIOTest()
        {
            // Clearing first removes folders left by an earlier run, which the "not there yet"
            // assertions rely on.
            Dispose();
        }

        public void Dispose()
        {
            foreach (string dir in new string[] { workDir, dataSendDir })
            {
                if (Directory.Exists(dir))
                {
                    Directory.Delete(dir, true);
                }
            }
        }

        [Fact]
        public void LoginOfficeIsTheOfficeTheSettingNames()
        {
            Office office = OfficeLedger.GetInstance().GetLoginOffice();
            Assert.Equal("1234567890", office.GetOfficeNo());
            Assert.Equal("1", office.GetBusinessOfficeType());
        }

        [Fact]
        public void NoSettingGivesNoLoginOffice()
        {
            // The configuration written here holds no login office setting.
            string config = db.Directory + "none.config";
            File.WriteAllText(config, "<configuration />");
            AppDomainSetup setup = new AppDomainSetup();
            setup.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory;
            setup.ConfigurationFile = config;
            // The lookup runs in a second AppDomain that reads this file as its configuration, so
            // statics and settings in the current domain are left as they are.
            AppDomain domain = AppDomain.CreateDomain("NoLoginOffice", null, setup);
            try
            {
                domain.DoCallBack(ReadLoginOffice);
                // The result comes back boxed through the domain's data slot, because the callback
                // runs in the other domain.
                Assert.Equal(true, domain.GetData("isNothing"));
            }
            finally
            {
                // Unloaded in finally, so a failed assertion does not leave the domain behind.
                AppDomain.Unload(domain);
            }
        }

        /// <summary>
        /// Static, so the cross-domain callback carries no test instance.
        /// </summary>
        private static void ReadLoginOffice()
        {
            AppDomain.CurrentDomain.SetData("isNothing", OfficeLedger.GetInstance().GetLoginOffice() == null);
        }

        [Fact]
        public void OfficeFoldersAreCreatedCheckedAndDeleted()
        {
            // The office folder path ends in the login office number and a backslash, and the
            // folder does not exist until it is created.
            Assert.Equal(dataSendDir + "KJ121234567890\\", SenderApplicationInfo.GetDataSendOfficeDirectoryInternet());
            Assert.False(SenderApplicationInfo.IsDataSendOfficeDirectoryInternet());
            SenderApplicationInfo.CreateDataSendOfficeDirectoryInternet();
            Assert.True(Directory.Exists(dataSendDir + "KJ121234567890"));
            Assert.True(SenderApplicationInfo.IsDataSendOfficeDirectoryInternet());

            Assert.Equal(workDir + "KJ121234567890\\", SenderApplicationInfo.GetWorkOfficeDirectory());
            Assert.False(SenderApplicationInfo.IsExistWorkOfficeDirectory());
            SenderApplicationInfo.CreateWorkOfficeDirectory();
            Assert.True(SenderApplicationInfo.IsExistWorkOfficeDirectory());
            // CreateWorkOfficeDirectory also made this Temp folder; without it these writes would
            // fail.
            string temp = workDir + "KJ121234567890" + Path.DirectorySeparatorChar + "Temp" + Path.DirectorySeparatorChar;
            File.WriteAllText(temp + "a.csv", "a");
            File.WriteAllText(temp + "b.txt", "b");
            // Only files matching *.csv move up from Temp into the office folder, so b.txt stays.
            SenderApplicationInfo.MoveTempFiles(SenderApplicationInfo.GetWorkOfficeDirectory(), "*" + SenderApplicationInfo.ExtensionCsv);
            Assert.True(File.Exists(workDir + "KJ121234567890" + Path.DirectorySeparatorChar + "a.csv"));
            Assert.False(File.Exists(temp + "a.csv"));
            Assert.True(File.Exists(temp + "b.txt"));

            SenderApplicationInfo.DeleteWorkOfficeDirectory();
            Assert.False(SenderApplicationInfo.IsExistWorkOfficeDirectory());
        }

        [Fact]
        public void SenderFileIsWrittenAndReadBack()
        {
            string data1 = CSVUtil.ToCSV("介護　太郎") + CSVUtil.ToCSV("1,000") + CSVUtil.ToEndCSV("a\"b");
            string data2 = CSVUtil.ToCSVNonDoubleQuart("X") + CSVUtil.ToEndCSV("");
            IList list = new ArrayList { data1, data2 };
            ClaimYear claimYear = new ClaimYear("1234567890", "202404", "7113");

            Assert.True(new CSVFileCreator().GenerateFile(claimYear, list, db.Directory, "claim", "2"));

            string path = db.Directory + "claim.csv";
            Assert.Equal("1,1,0,2,71R,0,000000,1234567890,00,2,202404,0\r\n"
                         + "2,2," + data1 + "\r\n"
                         + "2,3," + data2 + "\r\n"
                         + "3,4\r\n", File.ReadAllText(path, ShiftJis));

            // Data lines come back without their record type and running number; the second reads
            // as "X","" rather than as it was written.
            SenderFile senderFile = SenderFileReader.Read(path);
            Assert.Equal(new string[] { "1", "1", "0", "2", "71R", "0", "000000", "1234567890", "00", "2", "202404", "0" },
                         senderFile.GetSenderFileHeader());
            Assert.Equal(new string[] { data1, "\"X\",\"\"" }, senderFile.GetSenderFileDetails());
        }

        [Fact]
        public void ReadingAMissingFileThrows()
        {
            // A missing path raises FileNotFoundException rather than giving an empty SenderFile.
            Assert.Throws<FileNotFoundException>(() => SenderFileReader.Read(db.Directory + "none.csv"));
        }

        [Fact]
        public void OneFileIsCheckedCopiedAndMoved()
        {
            string file = db.Directory + "a.csv";
            string target = db.Directory + "target";
            Directory.CreateDirectory(target);
            File.WriteAllText(file, "1");
            // IsExistFile looks in the target folder for a file with the source's name.
            Assert.False(SenderFileManipulator.IsExistFile(file, target));

            SenderFileManipulator.CopyFile(file, target);
            Assert.True(SenderFileManipulator.IsExistFile(file, target));
            Assert.True(File.Exists(file));

            File.WriteAllText(file, "2");
            // Moving onto a name that the copy already put in the target succeeds and leaves the
            // newer content.
            SenderFileManipulator.MoveFile(file, target);
            Assert.False(File.Exists(file));
            Assert.Equal("2", File.ReadAllText(Path.Combine(target, "a.csv")));
        }

        [Fact]
        public void ComparisonFoldersAreCreatedCheckedAndDeleted()
        {
            // The comparison folder name is spelled "Marging" and sits directly under Work.
            Assert.Equal(workDir + "Marging\\", SenderFileManipulator.GetMargeingDirectory());
            Assert.False(SenderFileManipulator.IsExistMargeingDirectory());
            SenderFileManipulator.CreateMargeingDirectory();
            Assert.True(SenderFileManipulator.IsExistMargeingDirectory());
            // Creating the comparison folder also creates its two file subfolders.
            Assert.True(Directory.Exists(SenderFileManipulator.GetMargeingFile1Directory()));
            Assert.True(Directory.Exists(SenderFileManipulator.GetMargeingFile2Directory()));

            // Deleting removes the folder together with its subfolders.
            SenderFileManipulator.DeleteMargeingDirectory();
            Assert.False(Directory.Exists(workDir + "Marging"));
        }
    }
}
