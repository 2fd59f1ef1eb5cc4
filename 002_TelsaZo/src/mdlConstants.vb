''' <summary>
''' Imported by Services.vb (Imports TelsaZo.mdlConstants); nothing that file uses comes from here.
''' </summary>
Module mdlConstants
End Module
