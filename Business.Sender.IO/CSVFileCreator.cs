/*
 * Writes a list of records to a CSV file framed by control records: a header record of type "1",
 * one type "2" record per list item, and a closing type "3" record. GenerateFile builds the whole
 * text in one StringBuilder by calling the three record builders in that order, then writes it in
 * one call to path + fileName + ".csv". The header carries the item count, a format code chosen by
 * GetFormat from the claim year's exchange identification number, the office number, the medium
 * and the claim month. Records are numbered in file order: the header is 1, data records start at
 * 2, and the end record carries the total.
 */
using System;
using System.Text;
using Business.Sender.TO;
using Util;
using Util.IO;
using Util.Logger;

namespace Business.Sender.IO
{
    /// <summary>
    /// CSVファイル作成
    /// </summary>
    /// <remarks>CSVファイルを作成する</remarks>
    public class CSVFileCreator
    {

        /// <summary>
        /// CSVファイルを生成する
        /// </summary>
        /// <param name="claimYear">ClaimYear</param>
        /// <param name="dataList">dataList</param>
        /// <param name="path">path</param>
        /// <param name="fileName">fileName</param>
        /// <param name="medium">medium</param>
        /// <remarks>CSVファイルを生成する</remarks>
        /// <returns>true false</returns>
        /// <exception cref="Exception">Exception</exception>
        public bool GenerateFile(ClaimYear claimYear,
                                 System.Collections.IList dataList,
                                 string path,
                                 string fileName,
                                 string medium)
        {
            // The method only ever returns true; any failure reaches the caller as the logged and
            // rethrown exception.
            bool ret;
            try
            {
                // The path is joined by plain concatenation, so path must already end with a
                // separator.
                string fullFileName = path + fileName + SenderApplicationInfo.ExtensionCsv;
                StringBuilder csvDataLine = new StringBuilder();
                csvDataLine.Append(this.GenerateHeaderControlRecode(claimYear, medium, dataList.Count));
                for (int i = 0; i <= dataList.Count - 1; i++)
                {
                    // Each item is appended unchanged after the record type and sequence fields,
                    // so it must already hold its own CSV-formatted fields.
                    string data = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(dataList[i]);
                    // Sequence numbers start at 2 because the header record holds sequence 1. For
                    // example, three items get 2, 3 and 4.
                    csvDataLine.Append(this.GenerateDataControlRecode(i + 2, data));
                }
                // The end record is given the item count and adds the header and itself to it.
                csvDataLine.Append(this.GenerateEndControlRecode(dataList.Count));
                // Nothing is written until every record has been built, so an exception raised
                // while building leaves no partial file.
                FileManipulator.CreateFile(fullFileName, csvDataLine.ToString(), true);
                ret = true;
            }
            catch (Exception ex)
            {
                //例外ログ出力
                LogUtil.WriteLog(ex, null);

                // Rethrowing after logging lets the caller decide how to react to the failure.
                throw ex;
            }
            return ret;
        }

        /// <summary>
        /// ヘッダーレコード文字列の作成
        /// </summary>
        /// <param name="claimYear">ClaimYear</param>
        /// <param name="medium">medium</param>
        /// <param name="dataCount">dataCount</param>
        /// <remarks>ヘッダーレコードの文字列を作成する</remarks>
        /// <returns>ヘッダーレコードの文字列</returns>
        private string GenerateHeaderControlRecode(ClaimYear claimYear,
                                          string medium,
                                          int dataCount)
        {
            // The header fields are appended in a fixed order. Only the data count, format, office
            // number, medium and claim month vary; every other field is a constant.
            StringBuilder headerData = new StringBuilder();
            //コントロールレコード
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart("1"));
            //データ総数レコード
            headerData.Append(CSVUtil.ToCSVNonDoubleQuartZero(1));
            //データ種別コード
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart("0"));
            //データレコード件数
            headerData.Append(CSVUtil.ToCSVNonDoubleQuartZero(dataCount));
            //フォーマット
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart(this.GetFormat(claimYear)));
            //データ変換クレーム備考備考識別コード
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart("0"));
            //保険者番号
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart("000000"));
            //事業所番号                
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart(claimYear.GetOfficeNo()));
            //行政区番号      
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart("00"));
            //媒体区分       
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart(medium));
            //診療年月        
            headerData.Append(CSVUtil.ToCSVNonDoubleQuart(claimYear.GetClaimMonth()));
            //レセプト賠償情報       
            headerData.Append(CSVUtil.ToEndCSVNonDoubleQuart("0"));
            // Each record ends with CRLF, and later records are appended right after it.
            headerData.Append("\r\n");
            return headerData.ToString();
        }

        /// <summary>
        /// フォーマットの取得
        /// </summary>
        /// <param name="claimYear">ClaimYear</param>
        /// <remarks>フォーマットを返却する</remarks>
        /// <returns>フォーマット</returns>
        private string GetFormat(ClaimYear claimYear)
        {
            // The value is filled by the switch below and returned unchanged.
            string fmt;
            // Each exchange identification number maps to its own three-character format code:
            // "7111" to "711", "8121" to "821", "71B1" to "71B" and "7113" to "71R".
            switch (claimYear.GetExchangeInfoIdentificationNo())
            {
                case "7111":
                    {
                        fmt = "711";
                        break;
                    }
                case "8121":
                    {
                        fmt = "821";
                        break;
                    }
                case "71B1":
                    {
                        fmt = "71B";
                        break;
                    }
                case "7113":
                    {
                        fmt = "71R";
                        break;
                    }
                default:
                    // An unrecognised identification number yields an empty format field in the
                    // header instead of an error.
                    fmt = string.Empty;
                    break;
            }
            return fmt;
        }

        /// <summary>
        /// データコントロールレコードの文字列を作成する
        /// </summary>
        /// <param name="seq">seq</param>
        /// <param name="data">data</param>
        /// <remarks>データコントロールレコードの文字列を作成する</remarks>
        /// <returns>データコントロールレコードの文字列</returns>
        private string GenerateDataControlRecode(int seq,
                                        string data)
        {
            // Each data record is the type "2", its sequence number and then the caller's text.
            StringBuilder controlData = new StringBuilder();
            controlData.Append(CSVUtil.ToCSVNonDoubleQuart("2"));
            // The sequence number is written as a plain unquoted integer (no zero padding), like
            // the counts in the header and end record.
            controlData.Append(CSVUtil.ToCSVNonDoubleQuartZero(seq));
            // The text is not escaped or quoted here.
            controlData.Append(data);
            controlData.Append("\r\n");
            return controlData.ToString();
        }


        /// <summary>
        /// エンドコントロールレコードの文字列を作成する
        /// </summary>
        /// <param name="dataCount">dataCount</param>
        /// <remarks>エンドコントロールレコードの文字列を作成する</remarks>
        /// <returns>エンドコントロールレコードの文字列</returns>
        private string GenerateEndControlRecode(int dataCount)
        {
            // The end record has only two fields: its type and the total record count.
            StringBuilder endControlData = new StringBuilder();
            endControlData.Append(CSVUtil.ToCSVNonDoubleQuart("3"));
            // The total counts the header, every data record and this end record. For three items
            // this is 3 + 2 = 5, which also equals the end record's own sequence number.
            endControlData.Append(CSVUtil.ToEndCSVNonDoubleQuartZero(dataCount + 2));
            endControlData.Append("\r\n");
            return endControlData.ToString();
        }
    }
}
