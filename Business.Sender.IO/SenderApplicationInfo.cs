using System.IO;
using Util.IO;
using Util.Info;
using Business.Ledger.MOffice;

namespace Business.Sender.IO
{
    /// <summary>
    /// 送信共通.application情報クラス
    /// <remarks>
    /// 送信共通.application情報クラス
    /// </remarks>
    /// </summary>
    public class SenderApplicationInfo
    {
        /// <summary>
        /// CSVファイルの拡張子
        /// </summary>
        public const string ExtensionCsv = ".csv";

        /// <summary>
        /// 送信共通.application情報クラスのインスタンスを生成します。
        /// </summary>
        /// <remarks>
        /// 送信共通.application情報クラスのインスタンスを生成します。
        /// </remarks>
        private SenderApplicationInfo()
            : base()
        {
        }

        /// <summary>
        /// データ送信の作業フォルダを取得
        /// </summary>
        /// <returns>データ送信の作業フォルダ</returns>
        /// <remarks>
        /// データ送信の作業フォルダを取得
        /// </remarks>
        public static string GetDataSendOfficeDirectoryInternet()
        {
            // Callers get the folder with a trailing backslash, so a file name can be appended
            // directly.
            return GetDataSendOfficeDirectoryPathInternet() + "\\";
        }

        /// <summary>
        /// データ送信の作業フォルダ存在
        /// </summary>
        /// <returns>true false</returns>
        /// <remarks>
        ///  データ送信の作業フォルダ存在
        /// </remarks>
        public static bool IsDataSendOfficeDirectoryInternet()
        {
            return Directory.Exists(GetDataSendOfficeDirectoryInternet());
        }

        /// <summary>
        /// データ送信の作業フォルダを作成
        /// </summary>
        /// <remarks>
        /// データ送信の作業フォルダを作成
        /// </remarks>
        public static void CreateDataSendOfficeDirectoryInternet()
        {
            FileManipulator.CreateFolder(GetDataSendOfficeDirectoryInternet());
        }

        /// <summary>
        /// ワーク作業フォルダパス
        /// </summary>
        /// <remarks>
        /// ワーク作業フォルダパス
        /// </remarks>
        /// <returns>ワーク作業フォルダパス</returns>
        public static string GetWorkOfficeDirectory()
        {
            return GetWorkOfficeDirectoryPath() + "\\";
        }

        /// <summary>
        /// 一時ファイルフォルダパス
        /// </summary>
        /// <remarks>
        /// 一時ファイルフォルダパス
        /// </remarks>
        /// <returns>一時ファイルフォルダパス</returns>
        public static string GetWorkOfficeTempDirectory()
        {
            return GetWorkOfficeTempDirectoryPath() + "\\";
        }

        /// <summary>
        /// ワーク作業フォルダの存在
        /// </summary>
        /// <returns>true false</returns>
        /// <remarks>
        /// ワーク作業フォルダの存在
        /// </remarks>
        public static bool IsExistWorkOfficeDirectory()
        {
            // The existence check uses the path without the trailing separator, while the public
            // getter adds one.
            return Directory.Exists(GetWorkOfficeDirectoryPath());
        }

        /// <summary>
        /// ワーク作業フォルダを削除
        /// </summary>
        /// <remarks>
        /// ワーク作業フォルダを削除
        /// </remarks>
        public static void DeleteWorkOfficeDirectory()
        {
            FileManipulator.DeleteFolder(GetWorkOfficeDirectoryPath(), true);
        }

        /// <summary>
        /// 作業の作業フォルダを作成および一時ファイルフォルダを作成
        /// </summary>
        /// <remarks>
        /// 作業の作業フォルダを作成および一時ファイルフォルダを作成
        /// </remarks>
        public static void CreateWorkOfficeDirectory()
        {
            // The work folder is created before its Temp subfolder, because the Temp path is built
            // beneath it.
            FileManipulator.CreateFolder(GetWorkOfficeDirectoryPath());
            FileManipulator.CreateFolder(GetWorkOfficeTempDirectoryPath());
        }

        /// <summary>
        /// 指定のフォルダに一時のファイルを移動する
        /// </summary>
        /// <remarks>
        /// 指定のフォルダに一時のファイルを移動する
        /// </remarks>
        /// <param name="folderPath">フォルダパス</param>
        /// <param name="findPattern">ファイル名</param>
        public static void MoveTempFiles(string folderPath, string findPattern)
        {
            string[] tempFilePath = FileManipulator.FindFiles(GetWorkOfficeTempDirectory(), findPattern);
            // The move is skipped when no temporary files match the pattern, so an empty Temp
            // folder is not an error.
            if(tempFilePath.Length != 0)
            {
                FileManipulator.MoveFiles(tempFilePath, folderPath, true);
            }
        }

        /// <summary>
        /// ワーク作業フォルダパス
        /// </summary>
        /// <remarks>
        /// ワーク作業フォルダパス
        /// </remarks>
        /// <returns>ワーク作業フォルダパス</returns>
        private static string GetWorkOfficeDirectoryPath()
        {
            // Both the work folder and the data-send folder are named after the logged-in office,
            // so each office gets its own folders under the shared roots.
            return ApplicationInfo.GetInstance().GetWorkDirectory() + GetDataSendOfficeNoInternet();
        }

        /// <summary>
        /// データ送信の作業フォルダパスを取得
        /// </summary>
        /// <returns>データ送信の作業フォルダ</returns>
        /// <remarks>
        /// データ送信の作業フォルダパスを取得
        /// </remarks>
        private static string GetDataSendOfficeDirectoryPathInternet()
        {
            return ApplicationInfo.GetInstance().GetDataSendDirectory() + GetDataSendOfficeNoInternet();
        }

        /// <summary>
        /// ログインした事業所の番号からデータ送信の作業フォルダ名を取得
        /// </summary>
        /// <returns>"KJ"、番号の先頭2桁、番号を連結した文字列</returns>
        /// <remarks>
        /// ログイン中の事業所の番号が3文字以上の場合は先頭2桁を取り出し、
        /// "KJ"と先頭2桁と番号を結合した文字列を返却
        /// </remarks>
        private static string GetDataSendOfficeNoInternet()
        {
            string officeNo = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeNo();
            string Pre2nd = string.Empty;
            // The two-character prefix is added only for numbers longer than two characters; a
            // null, empty or short number yields "KJ" followed by the number alone.
            if (!string.IsNullOrEmpty(officeNo) && officeNo.Length > 2)
            {
                Pre2nd = officeNo.Substring(0, 2);
            }
            // For example, office number "123456" gives the folder name "KJ12123456".
            return "KJ" + Pre2nd + officeNo;
        }

        /// <summary>
        /// 一時ファイルフォルダパス
        /// </summary>
        /// <remarks>
        /// 一時ファイルフォルダパス
        /// </remarks>
        /// <returns>一時ファイルフォルダパス</returns>
        private static string GetWorkOfficeTempDirectoryPath()
        {
            // Temp sits inside the office work folder, so deleting the work folder recursively
            // also removes the temporary files.
            return GetWorkOfficeDirectory() + "Temp";
        }
    }
}
