/*
 * Holds the content of one sender CSV file: the header record as an array of fields, and the data
 * record lines in the order they were added. The header is null until it is set. The details list
 * exists from construction and only grows, keeping duplicates and nulls as given.
 */
using System.Collections.Generic;

namespace Business.Sender.TO
{
    /// <summary>
    /// 送信ファイルの内容
    /// </summary>
    /// <remarks>ヘッダーレコードの項目と、データレコードの項目（レコード種別と連番を除いたCSVの行）</remarks>
    public class SenderFile
    {
        /// <summary>ヘッダーレコードの項目</summary>
        private string[] senderFileHeader;
        /// <summary>データレコードの行</summary>
        private readonly IList<string> senderFileDetails = new List<string>();

        /// <summary>
        /// ヘッダーレコードの項目を取得する
        /// </summary>
        /// <returns>ヘッダーレコードの項目（読んでいなければ null）</returns>
        public string[] GetSenderFileHeader()
        {
            return this.senderFileHeader;
        }

        /// <summary>
        /// ヘッダーレコードの項目を設定する
        /// </summary>
        /// <param name="senderFileHeader">ヘッダーレコードの項目</param>
        public void SetSenderFileHeader(string[] senderFileHeader)
        {
            // Keeps the caller's array itself, not a copy; a later call replaces it.
            this.senderFileHeader = senderFileHeader;
        }

        /// <summary>
        /// データレコードの行を取得する
        /// </summary>
        /// <returns>データレコードの行（ファイルの順）</returns>
        public IList<string> GetSenderFileDetails()
        {
            // Returns the object's own list, not a copy, so changes made by the caller show here.
            return this.senderFileDetails;
        }

        /// <summary>
        /// データレコードの行を追加する
        /// </summary>
        /// <param name="senderFileDetail">データレコードの行</param>
        public void AddSenderFileDetails(string senderFileDetail)
        {
            this.senderFileDetails.Add(senderFileDetail);
        }
    }
}
