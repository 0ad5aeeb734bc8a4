''' <summary>
''' Nests an enumeration of four named states numbered one to four, with none at zero.
''' </summary>
Public Class EnumDocument

    Public Enum aktdurum
        olusturuldu = 1
        indirildi = 2
        degistirildi = 3
        kaldirildi = 4

    End Enum

End Class
