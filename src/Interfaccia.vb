' Defines the event and form kinds and an observer contract whose Update overloads receive them.
Imports System

public enum TipoDato
    Connessione
    Disconnessione
    Errore
    DatiInviati
End Enum
public enum TipoForm
    Messenger
    StoreSoundSamples
End Enum
public interface Observer

    Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato)

    ''' <summary>
    ''' Works like the first overload but also passes a TipoForm value.
    ''' </summary>
    Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato, ByVal Form As TipoForm)

End Interface
