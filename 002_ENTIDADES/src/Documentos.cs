/*
 * Holds one document record as plain data: its id, a person id, a date and the text, each stored
 * and returned by a property without checks.
 */
using System;

namespace ENTIDADES
{
    public class Documentos
    {
    
        #region Atributos
        private int _IdDocu;
        private int _IdPerso;
        /// <summary>
        /// Left unset, this stays DateTime.MinValue, the default for the struct.
        /// </summary>
        private DateTime _Fecha;
        private string _Documento;
        #endregion
        
    #region Propiedades
    public int IdDocu
    {
        get { return _IdDocu; }
        set { _IdDocu = value; }
    }

    public int IdPerso
    {
        get { return _IdPerso; }
        set { _IdPerso = value; }
    }
    
    public DateTime Fecha
    {
        get { return _Fecha; }
        set { _Fecha = value; }
    }
    
    public string Documento
    {
        get { return _Documento; }
        set { _Documento = value; }
    }
    #endregion
    }
}
