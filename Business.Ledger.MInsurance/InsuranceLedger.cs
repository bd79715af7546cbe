/*
 * A business facade over the insurance ledger DAO, reached through one shared instance. Each
 * public method opens its own connection, delegates to the DAO from InsuranceLedgerDAOFactory and
 * closes the connection in finally. Register, modify and remove run inside a transaction on that
 * connection, committing at the end and rolling back on any exception. A DAOException passes
 * through unchanged, while other exceptions are logged and wrapped in a BusinessException whose
 * text comes from UIMessageResource. A full Insurance is assembled from three DAO queries: the
 * header, its services and its area prices.
 */
using System;
using System.Collections;
using System.Data;
using DAO;
using Business.Ledger.MInsurance.DAO;
using Business.Ledger.MInsurance.TO;
using Business.Master.TO;
using Util.Logger;
using Util.Resource;
using Util;

namespace Business.Ledger.MInsurance {
	/// <summary>
	/// 保険ビジネスクラス
	/// </summary>
	public class InsuranceLedger {

		/// <summary>
		/// FACADEクラスのインスタンスを生成します。
		/// </summary>
		private static InsuranceLedger singleton = new InsuranceLedger();

        /// <summary>
        /// シングルトンインスタンスを返します
        /// </summary>
        /// <returns>シングルトンインスタンス</returns>
        public static InsuranceLedger GetInstance() {
			// The instance is built during type initialisation, and `singleton` is the class's
			// only field, so all callers share one object that carries no per-call state.
			return singleton;
		}

		/// <summary>
		/// 外部からのインスタンス生成を禁止します。
		/// </summary>
		private InsuranceLedger()
		{
		}
        
        /// <summary>
        /// 保険者一覧を取得します。<br></br>
        /// </summary>
        /// <returns></returns>
        public IList GetInsurances()
        {
            // The connection starts as null so that finally closes it only if GetOpenConnection
            // succeeded.
            IDbConnection connection = null;
            try
            {
                connection = ConnectionFactory.GetOpenConnection();
                // The list comes back in the DAO's own order, and GetRecentInsurances depends on
                // that order when it drops repeated insurance numbers.
                return InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().FindAllInsurances(ref connection);
            }
            catch (DAOException e)
            {
                // DAO errors are rethrown without logging; only the other exceptions below are
                // logged and wrapped.
                throw e;
            }
            catch (Exception ex)
            {
                LogUtil.WriteLog(ex);
                // Any non-DAO failure, including one from opening the connection, is logged and
                // reported as the insurer-not-found message.
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE).GetMessage(), ex);
            }
            finally
            {
                // Because this runs in finally, the connection is closed on success and on both
                // exception paths.
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 最近の単独保険者一覧を取得します。<br></br>
        /// </summary>
        /// <returns></returns>
        public IList GetRecentSingleInsurances()
        {
            IDbConnection connection = null;
            try
            {
                connection = ConnectionFactory.GetOpenConnection();

                // The DAO result is filtered into a new list, so the list it returned is left as
                // it was.
                IList list = InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().FindRecentInsurances(ref connection);
                ArrayList newlist = new ArrayList();
                foreach(Insurance insu in list){
                    // Only the KOZA_RIYOU and YOUKAIGO types are kept. For example, if three
                    // insurers come back and one is YOUKAIGO, the result holds just that one, and
                    // it is empty when none match.
                    if(insu.GetInsuranceType() == Insurance.InsuranceTypes.KOZA_RIYOU ||
                        insu.GetInsuranceType() == Insurance.InsuranceTypes.YOUKAIGO){
                        newlist.Add(insu);
                    }
                }

                return newlist;
            }
            catch (DAOException e)
            {
                throw e;
            }
            catch (Exception ex)
            {
                LogUtil.WriteLog(ex);
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 最近の保険者一覧を取得します。
        /// </summary>
        /// <returns></returns>
        public IList GetRecentInsurances()
        {
            // GetInsurances opens and closes its own connection, and its exceptions reach the
            // caller unchanged because this method has no handler.
            IList insurances = GetInsurances();
            IList recents = new ArrayList();

            // `before` holds the last insurer added, so the loop keeps the first row of each run
            // of equal insurance numbers.
            Insurance before = null;
            foreach (Insurance insu in insurances)
            {
                if (before == null)
                {
                    recents.Add(insu);
                    before = insu;
                }
                else
                {
                    // Only adjacent rows are compared. Numbers A, A, B, A give A, B, A, so which
                    // row of a run survives depends on the order FindAllInsurances returns.
                    if (!before.GetInsuranceNo().Equals(insu.GetInsuranceNo()))
                    {
                        recents.Add(insu);
                        before = insu;
                    }                    
                }
            }
            return recents;
        }

        /// <summary>
        /// 保険者を取得します
        /// </summary>
        /// <param name="insuranceNo">保険者番号</param>
        /// <param name="yyyymm">取得時点の年月</param>
        /// <returns>保険者</returns>
        public Insurance GetInsurance(string insuranceNo, string yyyymm)
        {
            IDbConnection connection = null;
            try
            {
                // The header, the services and the area prices are all read over this one
                // connection.
                connection = ConnectionFactory.GetOpenConnection();
                IInsuranceLedgerDAO dao = InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO();

                Insurance insurance = dao.FindInsurance(ref connection, insuranceNo, yyyymm);
                IList insuranceServices = dao.FindInsuranceServices(ref connection, insuranceNo, yyyymm);
                // Area prices are looked up by the insurer's own start month rather than by
                // `yyyymm`, so the header must be found first.
                IList insuranceAreaPrices = dao.FindInsuranceAreaPricesByStartYM(ref connection, insuranceNo, insurance.GetStartMonth());

                foreach (InsuranceService insuranceService in insuranceServices)
                {
                    // Each service row is merged into the insurer through ModifyInsuranceService
                    // instead of replacing a list.
                    insurance.ModifyInsuranceService(insuranceService);
                }

                insurance.SetInsuranceAreaPriceList(insuranceAreaPrices);

                return insurance;
            }
            catch (EntityNotFoundException ex)
            {
                // A missing insurer is caught first, so it gets the not-found message without
                // being logged.
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE).GetMessage(), ex);
            }
            catch (DAOException e)
            {
                throw e;
            }
            catch (Exception ex)
            {
                LogUtil.WriteLog(ex);
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 保険者を登録する
        /// </summary>
        /// <param name="insurance"></param>
        public void RegistInsurance(Insurance insurance)
        {
            // The connection is opened outside the try, so a failure to open it leaves this method
            // before any rollback or close is attempted.
            IDbConnection connection = ConnectionFactory.GetOpenConnection();
            // `tx` starts as null so that rollback is attempted only once BeginTransaction has
            // succeeded.
            IDbTransaction tx = null;
            try
            {
                tx = connection.BeginTransaction();
                // The DAO reaches the connection through the transaction, so the insert is not
                // visible until the commit below.
                InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().InsertInsurance(ref tx, insurance);
                tx.Commit();
            }
            catch (DAOException e)
            {
                if (tx != null) tx.Rollback();
                throw e;
            }
            catch (Exception ex)
            {
                if (tx != null) tx.Rollback();
                // The log entry carries the insurer being registered, which helps trace which
                // record failed.
                LogUtil.WriteLog(ex, insurance);
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.REGIST_INSURANCE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 保険者を修正する
        /// </summary>
        /// <param name="insurance"></param>
        public void ModifyInsurance(Insurance insurance, Insurance updatableInsurance)
        {
            IDbConnection connection = ConnectionFactory.GetOpenConnection();
            IDbTransaction tx = null;

            try
            {
                tx = connection.BeginTransaction();
                IInsuranceLedgerDAO dao = InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO();

                // The existing record `updatableInsurance` is compared with the new one. For
                // example, with both start months at 202404 the same-month branch runs and the
                // record is only updated, while an existing 202401 against a new 202404 runs the
                // else branch and keeps history.
                if (updatableInsurance.GetStartMonth().CompareTo(insurance.GetStartMonth()) >= 0)
                {
                    // 更新対象保険者の開始月が新保険者の開始月と同月or以降なら
                    // 単価の終了月を新保険者の終了月にする
                    IList ip = insurance.GetInsuranceAreaPriceList();
                    // A null or empty area-price list is skipped, so only the insurer's own end
                    // month is carried into the update.
                    if (ip != null && ip.Count != 0)
                    {
                        foreach (InsuranceDistrictCost idc in insurance.GetInsuranceAreaPriceList())
                        {
                            // Each area price takes the new insurer's end month, so the price
                            // periods end together with the insurer.
                            idc.SetEndMonth(insurance.GetEndMonth());
                        }
                    }
                    // In this branch no row is inserted; the existing record is updated from both
                    // objects within the transaction.
                    dao.UpdateOldInsurance(ref tx, insurance, updatableInsurance);
                }
                else
                {
                    // ２ヶ月履歴とする
                    // 更新対象保険者の終了月を新保険者の開始月の前月に置きなおす
                    updatableInsurance.SetEndMonth(DateUtil.GetPreMonth(insurance.GetStartMonth()));
                    IList ip = updatableInsurance.GetInsuranceAreaPriceList();
                    if(ip != null && ip.Count != 0){
                        foreach (InsuranceDistrictCost idc in updatableInsurance.GetInsuranceAreaPriceList())
                        {
                            // The existing area prices are cut at the same month, so none of them
                            // runs past their insurer's period.
                            idc.SetEndMonth(DateUtil.GetPreMonth(insurance.GetStartMonth()));
                        }
                    }

                    // The old record is updated before the new one is inserted, and both writes
                    // belong to one transaction, so a failure in either undoes both.
                    dao.UpdateOldInsurance(ref tx, insurance, updatableInsurance);
                    dao.InsertInsurance(ref tx, insurance);
                }
                // The commit comes only after every write in whichever branch ran.
                tx.Commit();
            }
            catch (DAOException e)
            {
                if (tx != null) tx.Rollback();
                throw e;
            }
            catch (Exception ex)
            {
                if (tx != null) tx.Rollback();
                LogUtil.WriteLog(ex, insurance);
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.MODIFY_INSURANCE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 保険者を削除する。
        /// 更新対象の保険者が指定された場合は、その終了月を999999に戻す。
        /// </summary>
        /// <param name="insurance"></param>
        public void RemoveInsurance(Insurance insurance, Insurance kousinInsurance)
        {
            IDbConnection connection = ConnectionFactory.GetOpenConnection();
            IDbTransaction tx = null;

            try
            {
                tx = connection.BeginTransaction();
                IInsuranceLedgerDAO dao = InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO();

                // 保険者情報の削除
                dao.DeleteInsurance(ref tx, insurance);

                // When `kousinInsurance` is null, only the delete runs and no other record is
                // reopened.
                if (kousinInsurance != null)
                {
                    // 最新の保険者情報の更新
                    // ロックをかけて取得する
                    Insurance newInsurance = null;
                    try
                    {
                        // The remaining record is re-read with locks inside the same transaction,
                        // so the values written back come from the database rather than from the
                        // caller's copy.
                        newInsurance = this.GetUpdatableInsurance(ref tx, dao, kousinInsurance);
                    }
                    catch (EntityNotFoundException ex)
                    {
                        // Throwing here leaves the try, so the handlers below roll back the delete
                        // that was already made.
                        throw new BusinessException("更新対象の保険者が見つかりません。", ex);
                    }

                    // The remaining record's end month is set to DateUtil's maximum month, which
                    // reopens its period after the later record is removed.
                    newInsurance.SetEndMonth(DateUtil.GetMaxDominicalMonth());

                    IList ip = newInsurance.GetInsuranceAreaPriceList();
                    if (ip != null && ip.Count != 0)
                    {
                        foreach (InsuranceDistrictCost idc in ip)
                        {
                            // The area prices are reopened to the same maximum month so that they
                            // match their insurer.
                            idc.SetEndMonth(DateUtil.GetMaxDominicalMonth());
                        }
                    }

                    // This writes the locked copy, so the update holds the row locks taken in
                    // GetUpdatableInsurance until the commit.
                    dao.UpdateInsurance(ref tx, newInsurance);
                }
                tx.Commit();
            }
            catch (DAOException e)
            {
                if (tx != null) tx.Rollback();
                throw e;
            }
            catch (Exception ex)
            {
                if (tx != null) tx.Rollback();
                LogUtil.WriteLog(ex, insurance);
                // A failed removal is reported with the same message as a failed modification.
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.MODIFY_INSURANCE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 保険者件数を取得する
        /// </summary>
        /// <returns></returns>
        public int GetInsuranceCount()
        {
            IDbConnection connection = null;
            try
            {
                connection = ConnectionFactory.GetOpenConnection();
                // The count comes straight from the DAO, and errors are handled in the same way as
                // the list reads above.
                return InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().GetInsuranceCount(ref connection);
            }
            catch (DAOException e)
            {
                throw e;
            }
            catch (Exception ex)
            {
                LogUtil.WriteLog(ex);
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 更新対象の保険者を取得する
        /// </summary>
        /// <param name="tx"></param>
        /// <param name="dao"></param>
        /// <param name="insurance"></param>
        /// <returns></returns>
        private Insurance GetUpdatableInsurance(ref IDbTransaction tx, IInsuranceLedgerDAO dao, Insurance insurance)
        {
            // No connection is opened here. Everything runs on the caller's transaction, and the
            // locks last until the caller commits or rolls back.
            Insurance retInsurance;
            IList newInsuranceServices;
            IList insuranceAreaPriceList;

            try
            {
                // 新保険者の更新対象行のロック付き取得
                retInsurance = dao.FindInsuranceForUpdate(ref tx, insurance.GetInsuranceNo(), insurance.GetStartMonth());
                newInsuranceServices = dao.FindInsuranceServiceForUpdate(ref tx, insurance.GetInsuranceNo(), insurance.GetStartMonth());

                foreach (InsuranceService newInsuranceService in newInsuranceServices)
                {
                    // Services are merged one at a time, just as GetInsurance does, so a record
                    // built here has the same shape.
                    retInsurance.ModifyInsuranceService(newInsuranceService);
                }

                insuranceAreaPriceList = dao.FindInsuranceAreaPriceForUpdate(ref tx, insurance.GetInsuranceNo(), insurance.GetStartMonth());

                retInsurance.SetInsuranceAreaPriceList(insuranceAreaPriceList);
            }
            catch (EntityNotFoundException ex)
            {
                // A not-found error is rethrown so that RemoveInsurance can give it its own
                // message.
                throw ex;
            }
            catch (DAOException e)
            {
                throw e;
            }
            catch (Exception ex)
            {
                LogUtil.WriteLog(ex, insurance);
                // Unexpected errors are logged together with the key insurer and wrapped. The
                // caller's handler then rolls back the transaction.
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE).GetMessage(), ex);
            }

            return retInsurance;
        }

        /// <summary>
        /// 保険者別単価区分単価を取得します
        /// </summary>
        /// <param name="insuranceNo">保険者番号</param>
        /// <returns>保険者別単価区分単価リスト</returns>
        public IList GetInsuranceAreaPrice(string insuranceNo)
        {
            IDbConnection connection = null;
            try
            {
                connection = ConnectionFactory.GetOpenConnection();
                // All area-price rows for the insurance number are returned as the DAO gives them,
                // with no filtering by month.
                return InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().FindInsuranceAreaPrice(ref connection, insuranceNo);
            }
            catch (DAOException e)
            {
                throw e;
            }
            catch (Exception ex)
            {
                LogUtil.WriteLog(ex);
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE_AREAPRICE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 保険者別単価区分単価を取得します（指定条件内で開始年月が最大のデータ）
        /// </summary>
        /// <param name="chiikiKubun">地域区分</param>
        /// <param name="startYM">判定条件の単価開始年月</param>
        /// <returns>保険者別単価区分単価リスト</returns>
        public IList GetMaxInsuranceAreaPrice(string chiikiKubun, string startYM)
        {
            IDbConnection connection = null;
            try
            {
                connection = ConnectionFactory.GetOpenConnection();
                // The lookup is by area category and start month instead of by insurer, and it
                // uses its own connection.
                return InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().FindInsuranceMaxAreaPrice(ref connection, chiikiKubun, startYM);
            }
            catch (DAOException e)
            {
                throw e;
            }
            catch (Exception ex)
            {
                LogUtil.WriteLog(ex);
                // Both area-price lookups use the area-price message rather than the
                // insurer-not-found message.
                throw new BusinessException(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE_AREAPRICE).GetMessage(), ex);
            }
            finally
            {
                if (connection != null)
                {
                    connection.Close();
                }
            }
        }
    }
}
