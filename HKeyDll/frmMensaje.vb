'Mensaje de confirmación de ElriVo: una pregunta (lblMensaje) con Si / No / Cancelar, que devuelve
'su respuesta en DialogResult. HardKeyNet.ComprovarLlave lo devuelve con el estado de la llave
'en el título (Text) y en valor (0 = llave correcta, 1 = error).
Public Class frmMensaje

    Public valor As Int32

End Class
