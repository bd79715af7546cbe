/*
 * Reads a Shift_JIS CSV file line by line into a SenderFile. Each line is split into fields, and
 * double-quoted fields may contain commas. The first field picks the record kind: "1" stores the
 * whole field array as the header, and "2" adds a detail line rebuilt from the third field onward.
 * Lines of any other type, such as an end record "3", or blank lines are skipped.
 */
using System;
using System.IO;
using System.Text;
using Business.Sender.TO;
using Microsoft.VisualBasic.FileIO;
using Util;
using Util.Logger;

namespace Business.Sender.IO
{
    /// <summary>
    /// 送信共通.ファイルを読込み
    /// </summary>
    /// <remarks>
    /// 送信共通.ファイルを読込む
    /// </remarks>
    public class SenderFileReader
    {

        /// <summary>
        /// 送信共通.SenderFileReaderを生成する
        /// </summary>
        /// <remarks>
        /// 送信共通.送信共通.SenderFileReaderを生成する
        /// </remarks>
        public SenderFileReader()
            : base()
        {
        }

        /// <summary>
        /// CSVファイルを参照とヘッダーと詳細は小分けする
        /// </summary>
        /// <remarks>
        /// CSVファイルを参照とヘッダーと詳細は小分けする
        /// </remarks>
        /// <param name="filePath">filePath</param>
        /// <returns>SenderFile</returns>
        public static SenderFile Read(string filePath)
        {
            try
            {
                SenderFile senderFile = new SenderFile();
                StreamReader sr;
                sr = new StreamReader(filePath, 
                                      Encoding.GetEncoding("Shift_JIS"));
                // Peek returns -1 at end of stream, which ends the loop.
                while (sr.Peek() >= 0)
                {
                    string data = sr.ReadLine();
                    if(data != null)
                    {
                        //CSVにて分割（二重引用符で囲んだ項目は、カンマや重ねた二重引用符を含んでも一つの項目）
                        TextFieldParser parser = new TextFieldParser(new StringReader(data));
                        parser.SetDelimiters(",");
                        parser.TrimWhiteSpace = false;
                        // ReadFields gives null when there is nothing to parse, such as for an
                        // empty line. The fallback keeps splitData[0] valid; for an empty line it
                        // is "", which matches no case.
                        var splitData = parser.ReadFields() ?? new string[] { data };

                        switch(splitData[0])
                        {
                            case "1":
                                senderFile.SetSenderFileHeader(splitData);
                                break;
                            case "2":
                                senderFile.AddSenderFileDetails(CreateDetailCsvLine(splitData));
                                break;
                        }
                    }
                }
                // The reader is closed only on this success path, before returning.
                sr.Close();//閉じる
                return senderFile;
            }
            catch (Exception ex)
            {
                //例外ログ出力
                LogUtil.WriteLog(ex, ex.StackTrace);
                // The exception is logged with its stack trace and then rethrown to the caller.
                throw ex;
            }
        }

        /// <summary>
        /// CSVファイルが文字を取った時詳細情報を作成する
        /// </summary>
        /// <remarks>
        /// CSVファイルが文字を取った時詳細情報を作成する
        /// </remarks>
        /// <param name="detailArray">detailArray</param>
        /// <returns>CSVファイルの文字配列</returns>
        private static string CreateDetailCsvLine(string [] detailArray)
        {
            // Each field is encoded again with the shared CSV helpers, since splitting removed the
            // original quoting.
            StringBuilder detailBuilder = new StringBuilder();
            // Starting at index 2 drops the record type and sequence number. For example,
            // 2,5,"a,b",c gives a detail built from "a,b" and "c". A line with only two fields
            // gives an empty detail.
            for(int i = 2; i <= detailArray.Length - 1; i++)
            {
                // The last field uses the End variant, and the ones before it use the plain
                // variant.
                if(i == (detailArray.Length - 1))
                {
                    detailBuilder.Append(CSVUtil.ToEndCSV(detailArray[i]));
                }
                else
                {
                    detailBuilder.Append(CSVUtil.ToCSV(detailArray[i]));
                }
            }
            return detailBuilder.ToString();
        }
    }
}
