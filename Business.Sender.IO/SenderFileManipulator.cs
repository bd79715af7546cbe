using System.IO;
using Util.IO;
using Util.Info;

namespace Business.Sender.IO
{
    /// <summary>
    /// 文書操作クラス
    /// </summary>
    /// <remarks>
    /// 文書操作クラス
    /// </remarks>
    public class SenderFileManipulator
    {

        /// <summary>
        ///  document操作コントラクタ
        /// </summary>
        /// <remarks>
        ///  document操作コントラクタ
        /// </remarks>
        public SenderFileManipulator()
            : base()
        {
        }

        /// <summary>
        /// 存在判断
        /// </summary>
        /// <param name="filePath">ファイルのパス</param>
        /// <param name="directoryPath">指定のパス</param>
        /// <remarks>
        /// 存在判断
        /// </remarks>
        /// <returns>true: false</returns>
        public static bool IsExistFile(string filePath, string directoryPath)
        {
            // Only the file name of filePath is kept; the check looks for a file of that name in
            // directoryPath, not at filePath itself.
            FileInfo info = new FileInfo(filePath);
            string fileName = info.Name;
            return File.Exists(AddSeparator(directoryPath) + fileName);
        }
        
        /// <summary>
        /// 指定のフォルダにファイルを移動します
        /// </summary>
        /// <remarks>
        /// 指定のフォルダにファイルを移動します
        /// </remarks>
        /// <param name="filePath">ファイルのパス</param>
        /// <param name="directoryPath">指定のパス</param>
        public static void MoveFile(string filePath, string directoryPath)
        {
            // The target folder is given its trailing separator before the move, so callers may
            // pass it with or without one.
            FileManipulator.MoveFiles(new string[] { filePath }, AddSeparator(directoryPath), true);
        }

        /// <summary>
        /// 指定のフォルダにファイルをコピーします
        /// </summary>
        /// <remarks>
        /// 指定のフォルダにファイルをコピーします
        /// </remarks>
        /// <param name="filePath">ファイルのパス</param>
        /// <param name="directoryPath">指定のパス</param>
        public static void CopyFile(string filePath, string directoryPath)
        {
            FileManipulator.CopyFiles(new string[] { filePath }, AddSeparator(directoryPath), true);
        }

        /// <summary>
        /// 照合作業フォルダ　内部にファイル１フォルダ、ファイル２フォルダを作る　
        /// </summary>
        /// <remarks>
        /// 照合作業フォルダ　内部にファイル１フォルダ、ファイル２フォルダを作る
        /// </remarks>
        public static void CreateMargeingDirectory()
        {
            // The parent comparison folder is created first, since File1 and File2 are built
            // beneath it.
            FileManipulator.CreateFolder(GetMargeingDirectory());
            FileManipulator.CreateFolder(GetMargeingFile1Directory());
            FileManipulator.CreateFolder(GetMargeingFile2Directory());
            FileManipulator.CreateFolder(GetMargeingFile2Directory());
        }

        /// <summary>
        /// 照合作業フォルダ　ファイル削除
        /// </summary>
        /// <remarks>
        /// 照合作業フォルダ　ファイル削除
        /// </remarks>
        public static void DeleteMargeingDirectory()
        {
            FileManipulator.DeleteFolder(GetMargeingDirectory(), true);
        }

        /// <summary>
        /// 照合作業フォルダ存在チェック
        /// </summary>
        /// <remarks>
        /// 照合作業フォルダ存在チェック
        /// </remarks>
        /// <returns>true: false</returns>
        public static bool IsExistMargeingDirectory()
        {
            return Directory.Exists(GetMargeingDirectory());
        }

        /// <summary>
        /// 照合作業フォルダ
        /// </summary>
        /// <remarks>
        /// 照合作業フォルダ
        /// </remarks>
        /// <returns>照合作業フォルダ</returns>
        public static string GetMargeingDirectory()
        {
            // The comparison folder sits directly under the shared work directory and is not
            // separated by office.
            return ApplicationInfo.GetInstance().GetWorkDirectory() +
                   "Marging" + "\\";
        }

        /// <summary>
        /// 照合作業フォルダ内部のファイル１フォルダ
        /// </summary>
        /// <remarks>
        /// 照合作業フォルダ内部のファイル１フォルダ
        /// </remarks>
        /// <returns>照合作業フォルダ内部のファイル１フォルダ</returns>
        public static string GetMargeingFile1Directory()
        {
            return GetMargeingDirectory() + "File1" + "\\";
        }

        /// <summary>
        /// 照合作業フォルダ内部のファイル２フォルダ
        /// </summary>
        /// <remarks>
        /// 照合作業フォルダ内部のファイル２フォルダ
        /// </remarks>
        /// <returns>照合作業フォルダ内部のファイル２フォルダ</returns>
        public static string GetMargeingFile2Directory()
        {
            return GetMargeingDirectory() + "File2" + "\\";
        }

        /// <summary>
        /// \マーク追加
        /// </summary>
        /// <param name="directoryPath">指定のパス</param>
        /// <remarks>
        /// 指定のパスに\マーク確認して、\マークを追加します
        /// </remarks>
        /// <returns>\マーク追加された指定のパス</returns>
        public static string AddSeparator(string directoryPath)
        {
            string tempDirectory = directoryPath;
            // A null directoryPath throws here; a path that already ends in a backslash is
            // returned unchanged.
            if(!directoryPath.EndsWith("\\"))
            {
                tempDirectory = directoryPath + "\\";
            }
            return tempDirectory;
        }

        /// <summary>
        /// 拡張子を除去
        /// </summary>
        /// <param name="fileName">ファイル名</param>
        /// <remarks>
        /// 拡張子を除去する
        /// </remarks>
        /// <returns>拡張子を除去したファイル名</returns>
        public static string DeleteExtension(string fileName)
        {
            // Only the last dot counts, so "a.b.csv" becomes "a.b"; a name without a dot is
            // returned unchanged.
            int extensionIndex = fileName.LastIndexOf(".");
            if (extensionIndex < 0)
            {
                return fileName;
            }
            return fileName.Substring(0, extensionIndex);
        }
    }
}
