' ApiServer: the stand-in for the MelmeTec program's backend.
' This file: the licence answer that the login dialog (ComprobadorLic) asks for with
' submit=licencia&correo=...&estacion=... . The stand-in is no licence server: it always refuses,
' in the ApiResponseCompany shape, with ok "false" and a mensaje saying why.

Friend Module Licence

    Public Function Answer(form As FormBody) As Reply
        Dim why = "Licencia rechazada: este servidor es el sustituto local del backend de MelmeTec y no concede licencias" &
                  " (correo '" & form("correo") & "', estación '" & form("estacion") & "')."
        Dim company As New JObject From {
            {"correorep", form("correo")},
            {"estacion", form("estacion")},
            {"ok", "false"},
            {"mensaje", why}
        }
        Return New Reply(Reply.Refused, why, New JArray(company))
    End Function

End Module
