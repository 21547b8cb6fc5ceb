/*
 * Opens TransactionScopes for data work and copies public property values between objects by
 * matching names through reflection, reporting which copies failed.
 */
#region

using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
using System.Transactions;

using TWO.Connection;
using TWO.Sql;

#endregion

namespace TWO.Data
{
    public static class LinqHelper
    {
        public static TransactionScope CreateTransactionScope(this Connection.Connection connClass)
        {
            var transactionOptions = new TransactionOptions();
            transactionOptions.IsolationLevel = IsolationLevel.ReadCommitted;
            // MaximumTimeout is the machine-wide cap. Required joins an ambient transaction when
            // one exists; the caller must call Complete before disposing the scope to commit.
            transactionOptions.Timeout = TransactionManager.MaximumTimeout;

            return new TransactionScope(TransactionScopeOption.Required, transactionOptions);
        }

        /// <summary>
        /// Failures are caught per source property, and errFields then holds the matching property
        /// name, which is added to the result. PreservedValues names are skipped, compared
        /// case-sensitively.
        /// </summary>
        public static List<string> CopyTo(this object S, object T, List<string> PreservedValues = null)
        {
            var errFields = string.Empty;
            var errMessages = new List<string>();

            foreach (var pS in S.GetType().GetProperties())
            {
                if (PreservedValues != null) 
                    if (PreservedValues.Contains(pS.Name)) continue;

                try
                {
                    foreach (var pT in T.GetType().GetProperties())
                    {
                        errFields = pT.Name;
                        if (pT.Name != pS.Name) continue;

                        pT.GetSetMethod().Invoke(T, new object[] { pS.GetGetMethod().Invoke(S, null) });
                    }

                }
                catch (Exception)
                {
                    errMessages.Add(errFields);
                }
            }

            return errMessages;
        }
    }
}
