/*
 * Runs SQL text against SQL Server and gives back a DataSet, an open data reader, one value as a
 * string, or a true/false outcome. Each method opens its own SqlConnection from the connection
 * string it is given. It keeps that connection, with the command, adapter and transaction, in
 * instance fields that the next call overwrites, so calls on one instance must not overlap. Errors
 * come back as null or false instead of exceptions.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using System.Collections.Generic;

namespace BasedeDatos
{
    public class SqlServer
    {
        SqlConnection conn;
        SqlDataAdapter adapter;
        DataSet result;
        SqlCommand command;
        SqlDataReader resultReader;
        string resultString;
        SqlTransaction transaction;

        /// <summary>
        /// Fill opens and closes the adapter's own connection, made from the same string, and names
        /// the result tables Table, Table1 and so on.
        /// </summary>
        public DataSet ExecuteQueryGet(string query, string strConnexion)
        {
            try
            {
                conn = new SqlConnection(strConnexion);
                conn.Open();

                adapter = new SqlDataAdapter(query, strConnexion);
                result = new DataSet();
                adapter.Fill(result);
                return result;
            }
            catch (Exception ex)
            {
                return result = null;
            }
            finally
            {
                conn.Close();
            }

        }

        /// <summary>
        /// The connection stays open after this returns. CommandBehavior.CloseConnection closes it
        /// only when the caller closes or disposes the reader. On failure the connection is closed
        /// here and null is returned.
        /// </summary>
        public SqlDataReader ExecuteQueryGetReader(string query, string strConnexion) {
            try
            {
                conn = new SqlConnection(strConnexion);
                conn.Open();
                command = new SqlCommand(query, conn);
                resultReader = command.ExecuteReader(CommandBehavior.CloseConnection);
                return resultReader;
            }
            catch (Exception ex)
            {
                conn.Close();
                return resultReader = null;
            }
            finally
            {
            }
        }

        /// <summary>
        /// When the query returns no rows, ExecuteScalar gives null, so ToString throws and null
        /// comes back, as for any error. A NULL cell gives an empty string.
        /// </summary>
        public string ExecuteQueryGetString(string query, string strConnexion)
        {
            try
            {
                conn = new SqlConnection(strConnexion);
                conn.Open();
                command = new SqlCommand(query, conn);
                resultString = command.ExecuteScalar().ToString();
                return resultString;
            }
            catch (Exception ex)
            {
                return resultString = null;
            }
            finally
            {
                conn.Close();
            }

        }

        public DataSet ExecuteQueryGet(string query, string strConnexion, string namedataset)
        {
            try
            {
                conn = new SqlConnection(strConnexion);
                conn.Open();

                adapter = new SqlDataAdapter(query, strConnexion);
                result = new DataSet();
                adapter.Fill(result, namedataset);
                return result;
            }
            catch (Exception ex)
            {
                return result = null;
            }
            finally
            {
                conn.Close();
            }

        }

        /// <summary>
        /// Update writes back the rows of the table named Table in Actualizacion; true only means
        /// that no exception was raised.
        /// </summary>
        public bool ExecuteQueryUpdate(string query, string strConnexion, DataSet Actualizacion)
        {
            try
            {
                conn = new SqlConnection(strConnexion);

                conn.Open();
                adapter = new SqlDataAdapter(query, strConnexion);
                adapter.Update(Actualizacion);
                return true;
            }
            catch
            {
                return false;
            }
            finally
            {
                conn.Close();
            }

        }

        public bool ExecuteQuerySet(string query, string strConnexion)
        {
            try
            {
                conn = new SqlConnection(strConnexion);

                conn.Open();

                command = new SqlCommand(query, conn);

                command.ExecuteNonQuery();

                return true;
            }
            catch
            {
                return false;
            }
            finally
            {
                conn.Close();
            }

        }

        /// <summary>
        /// The statements run in list order inside one transaction. The first failure skips the
        /// rest, rolls back the earlier ones and returns false. An empty list returns true.
        /// </summary>
        public bool ExecuteQuerySet(List<string> querys, string strConexion)
        {
            try
            {


                conn = new SqlConnection(strConexion);

                conn.Open();

                command = conn.CreateCommand();

                transaction = conn.BeginTransaction();



                command.Connection = conn;

                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command is enlisted in that transaction.
                command.Transaction = transaction;

                for (int i = 0; i < querys.Count; i++)
                {
                    string query = querys[i];

                    command.CommandText = query;

                    command.ExecuteNonQuery();

                }

                transaction.Commit();

                return true;
            }
            catch
            {
                // Connection is null once the transaction has ended, so no rollback is tried after
                // Commit or after SQL Server has already rolled the transaction back.
                if (transaction != null && transaction.Connection != null)
                    transaction.Rollback();
                return false;
            }
            finally
            {
                conn.Close();
            }

        }

        public bool ExecuteStoreProcedure(string Parametros, string nombreProcedimiento, string strConnexion)
        {
            try
            {
                string query = "DECLARE @return_value int "
                             + "EXEC @return_value=dbo." + nombreProcedimiento + " " + Parametros +
                             " SELECT 'Return Value' = @return_value";

                conn = new SqlConnection(strConnexion);
                conn.Open();
                command = new SqlCommand(query, conn);
                int val = Convert.ToInt32(command.ExecuteScalar());
                if (val == 1)
                    return true;
                else
                    return false;
            }
            catch
            {
                return false;
            }
            finally
            {
                conn.Close();
            }
        }
    }
}
