/*
 * Holds a postal code, two address lines and a phone number as plain strings behind getter and
 * setter methods, and is abstract, so only a derived class can be created. The protected
 * constructor starts every field as an empty string, and setters then overwrite fields one at a
 * time, in any order and with no checks. Clone makes a field-by-field copy, and ToString renders
 * all four fields as labeled lines.
 */
using System;

namespace Business.Ledger.TO
{
    /// ---------------------------------------------------
    /// <summary>
    /// アドレスを表すクラスの抽象クラスです。
    /// </summary>
    /// ---------------------------------------------------
    public abstract class AddressBase : ICloneable
    {
        //zipCode:郵便番号
        private string zipCode;
        //address1:住所
        private string address1;
        //address2:番地
        private string address2;
        //phoneNumber:電話番号
        private string phoneNumber;
        /// -----------------------------------------------
        /// <summary>
        /// コンストラクタです。
        /// </summary>
        /// -----------------------------------------------
        protected AddressBase()
        {
            // Starting all four fields empty means a new instance's getters and ToString yield
            // empty text rather than null until a setter runs.
            zipCode = String.Empty;
            address1 = String.Empty;
            address2 = String.Empty;
            phoneNumber = String.Empty;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 郵便番号を取得します。
        /// </summary> 
        /// <returns>郵便番号</returns>
        /// -----------------------------------------------
        public String GetZipCode()
        {
            // Getters return the stored reference as is, which can be null if a setter was given
            // null.
            return zipCode;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 住所を取得します。
        /// </summary>
        /// <returns>住所</returns>
        /// -----------------------------------------------
        public String GetAddress1()
        {
            return address1;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 番地（建物名）を取得します。
        /// </summary>
        /// <returns>番地（建物名）</returns>
        /// -----------------------------------------------
        public String GetAddress2()
        {
            return address2;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 電話番号を取得します。
        /// </summary>
        /// <returns>電話番号</returns>
        /// -----------------------------------------------
        public String GetPhoneNumber()
        {
            return phoneNumber;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 郵便番号を設定します。
        /// </summary>
        /// <param name="zipCode">郵便番号</param>
        /// -----------------------------------------------
        public void SetZipCode(String zipCode)
        {
            // The parameter shadows the field, here and in SetPhoneNumber, so this. is needed;
            // without it the assignment would only rewrite the parameter.
            this.zipCode = zipCode;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 住所を設定します。
        /// </summary>
        /// <param name="address">住所</param>
        /// -----------------------------------------------
        public void SetAddress1(String address)
        {
            // Stores the value unchanged; no trimming, length or format check is made here or in
            // the other setters.
            address1 = address;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 番地.建物名などを設定します。
        /// </summary>
        /// <param name="address">番地.建物名など</param>
        /// -----------------------------------------------
        public void SetAddress2(String address)
        {
            address2 = address;
        }
        /// -----------------------------------------------
        /// <summary>
        /// 電話番号を設定します。
        /// </summary>
        /// <param name="phoneNumber">電話番号</param>
        /// -----------------------------------------------
        public void SetPhoneNumber(String phoneNumber)
        {
            this.phoneNumber = phoneNumber;
        }
        /// -------------------------------------------
        /// <summary>
        /// クローン
        /// </summary>
        /// <returns>メモリーコピー結果</returns>
        /// -------------------------------------------
        public Object Clone()
        {
            // MemberwiseClone copies each field into a new object of the same runtime, derived
            // type; since strings are immutable, later setter calls on the copy or the original do
            // not affect the other.
            return MemberwiseClone();
        }
        /// -------------------------------------------------------
        /// <summary>
        /// 文字列変換
        /// </summary>
        /// <returns>文字列</returns>
        /// -------------------------------------------------------
        public override String ToString()
        {
            // Builds four lines, each a Japanese label, the field value and a CRLF, in the order
            // postal code, address 1, address 2, phone.
            System.Text.StringBuilder str = new System.Text.StringBuilder();
            // A null field concatenates as empty text, so after SetZipCode(null) this line is just
            // the label and CRLF; a zip of "123" gives the label, "123" and CRLF.
            str.Append("郵便番号：" + this.zipCode + "\r\n");
            str.Append("住所１　：" + this.address1 + "\r\n");
            str.Append("住所２　：" + this.address2 + "\r\n");
            str.Append("電話番号：" + this.phoneNumber + "\r\n");
            // The result keeps a trailing CRLF after the phone line.
            return str.ToString();
        }
    }
}
