/*
 * Carries, unchanged, the three values that a sender CSV file's header record is built from:
 * office number, claim month and exchange information identification number. Each field is set
 * once in the constructor, and each getter returns it as given, with no checking or formatting, so
 * null or malformed values pass straight through. In the tests, CSVFileCreator.GenerateFile takes
 * one of these when it writes the header.
 */
namespace Business.Sender.TO
{
    /// <summary>
    /// 請求年月の基本情報
    /// </summary>
    /// <remarks>送信するCSVファイルのヘッダーレコードに書く事業所番号、請求年月、交換情報識別番号</remarks>
    public class ClaimYear
    {
        /// <summary>事業所番号</summary>
        private readonly string officeNo;
        /// <summary>請求年月（yyyyMM）</summary>
        private readonly string claimMonth;
        /// <summary>交換情報識別番号（7111、8121、71B1、7113）</summary>
        private readonly string exchangeInfoIdentificationNo;

        /// <summary>
        /// 請求年月の基本情報を生成する
        /// </summary>
        /// <param name="officeNo">事業所番号</param>
        /// <param name="claimMonth">請求年月（yyyyMM）</param>
        /// <param name="exchangeInfoIdentificationNo">交換情報識別番号</param>
        public ClaimYear(string officeNo, string claimMonth, string exchangeInfoIdentificationNo)
        {
            this.officeNo = officeNo;
            // The yyyyMM form is not checked here; the value is stored as passed.
            this.claimMonth = claimMonth;
            this.exchangeInfoIdentificationNo = exchangeInfoIdentificationNo;
        }

        /// <summary>
        /// 事業所番号を取得する
        /// </summary>
        /// <returns>事業所番号</returns>
        public string GetOfficeNo()
        {
            return this.officeNo;
        }

        /// <summary>
        /// 請求年月を取得する
        /// </summary>
        /// <returns>請求年月（yyyyMM）</returns>
        public string GetClaimMonth()
        {
            return this.claimMonth;
        }

        /// <summary>
        /// 交換情報識別番号を取得する
        /// </summary>
        /// <returns>交換情報識別番号</returns>
        public string GetExchangeInfoIdentificationNo()
        {
            return this.exchangeInfoIdentificationNo;
        }
    }
}
