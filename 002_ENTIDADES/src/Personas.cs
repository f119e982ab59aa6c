/*
 * Holds one person record, an id and a name, as plain data whose properties store values without
 * checks.
 */
namespace ENTIDADES
{
    public class Personas
    {
    
        #region Atributos
        private int _IdPerso;
        /// <summary>
        /// Null until Nombre is assigned.
        /// </summary>
        private string _Nombre;
        #endregion
        
    #region Propiedades
    public int IdPerso
    {
        get { return _IdPerso; }
        set { _IdPerso = value; }
    }
    
    public string Nombre
    {
        get { return _Nombre; }
        set { _Nombre = value; }
    }
    #endregion
    }
}
