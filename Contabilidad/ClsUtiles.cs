namespace Contabilidad
{
    /// <summary>Nombre con que los formularios usan las utilidades de Cls_Utiles.</summary>
    public class ClsUtiles : Cls_Utiles
    {
    }
}
