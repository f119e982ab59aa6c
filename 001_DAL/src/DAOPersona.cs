/*
 * Reads and writes rows of the Personas table through Dapper: it inserts by name, updates and
 * deletes by IdPerso, and reads all rows, one row or a name-prefix match. Each method opens and
 * disposes its own SqlConnection using the cached connection string. Writes return true or throw
 * when no row is affected, and every failure reaches the caller as a plain Exception carrying the
 * original message.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Dapper;
using ENTIDADES;

namespace DAL
{
    public class DAOPersona
    {
        public DAOPersona()
        {
        }

        public bool Insertar(Personas ePersona)
        {
            // Only ever returned as true; a failed write leaves through the catch block instead.
            bool existe = false;
            try
            {
                using (SqlConnection Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
                {
                    Conexion.Open();
                    DynamicParameters parametros = new DynamicParameters();
                    parametros.Add("@Nombre", ePersona.Nombre, DbType.String);
                    // One value with no column list binds to the table's single insertable column;
                    // a table taking more inserted values would reject this statement.
                    string sql = "INSERT INTO Personas Values (@nombre)";
                    int fila = Conexion.Execute(sql, parametros);
                    // Zero affected rows is turned into an exception, so a successful return
                    // always means one insert was made.
                    if (fila == 0) throw new System.Exception("Error al insertar Personas");
                    existe = true;
                }
            }
            catch (Exception ex)
            {
                throw new System.Exception(ex.Message);
            }
            return existe;
        }

        public bool Update(Personas PersonaAEditar)
        {
            bool existe = false;
            try
            {
                string sql;
                using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
                {
                    Conexion.Open();
                    DynamicParameters parametros = new DynamicParameters();
                    parametros.Add("@Nombre", PersonaAEditar.Nombre, DbType.String);
                    parametros.Add("@Id", PersonaAEditar.IdPerso, DbType.Int32);
                    // Only Nombre is changed; IdPerso picks the row and is never rewritten.
                    sql = "UPDATE PersonaS SET Nombre=@Nombre Where IdPerso=@ID";
                    int fila = Conexion.Execute(sql, parametros);
                    // Zero rows means no person had that IdPerso, so updating a missing id throws
                    // instead of returning false.
                    if (fila == 0) throw new System.Exception("Error al modificar Personas");
                    existe = true;
                }
            }
            catch (Exception ex)
            {
                throw new System.Exception(ex.Message);
            }
            return existe;
        }

        public bool Delete(int ID)
        {
            bool existe = false;
            try
            {
                using (SqlConnection Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
                {
                    Conexion.Open();

                    string sql = string.Empty;
                    DynamicParameters parametros = new DynamicParameters();
                    parametros.Add("@Id", ID, DbType.Int32);
                    sql = "DELETE From Personas Where IdPerso=@ID";
                    int fila = Conexion.Execute(sql, parametros);
                    // Deleting a missing IdPerso affects 0 rows and throws here.
                    if (fila == 0) throw new System.Exception("Error al eliminar una Persona");
                    existe = true;
                }
            }
            catch (Exception ex)
            {
                throw new System.Exception(ex.Message);
            }
            return existe;
        }

        public List<Personas> GetAll()
        {
            List<Personas> ePersona = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    // Returns every person sorted by Nombre, or an empty list when the table has
                    // no rows.
                    ePersona = Conexion.Query<Personas>("Select * From Personas Order By Nombre").AsList();
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return ePersona;
        }

        public Personas GetByID(int ID)
        {
            Personas ePersona = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    string sql = string.Empty;
                    sql = "Select * From Personas Where IdPerso=@ID";
                    // Yields null when no row has that IdPerso.
                    ePersona = Conexion.QueryFirstOrDefault<Personas>(sql, new { ID });
                }
                catch (Exception ex)
                {
                    throw new System.Exception(ex.Message);
                }
            }
            return ePersona;
        }

        public List<Personas> GetByName(string name)
        {
            List<Personas> ePersona = null;
            using (var Conexion = new SqlConnection(DAL.Conexion.ConnectionString))
            {
                try
                {
                    Conexion.Open();
                    string sql = string.Empty;
                    // Prefix match: name "Jo" finds "Jose" but not "Mojo"; % or _ inside name also
                    // act as LIKE wildcards.
                    sql = "Select * From Personas Where Nombre Like @name + '%'";
                    ePersona = Conexion.Query<Personas>(sql, new { name }).AsList();
                }
                catch (Exception ex)
                {
                    // The wrapped exception keeps only the message, so the original exception type
                    // does not reach the caller.
                    throw new System.Exception(ex.Message);
                }
            }
            return ePersona;
        }
    }
}
