' Stand-in for CSLA's CSLA.Core.BindableBase: the serializable root of the business objects.
' It has no public read/write property (XmlSerializer writes every derived class) and no
' event, so nothing of it enters an XML file and no subscriber enters a serialized stream.
Namespace CSLA.Core

    <Serializable()>
    Public MustInherit Class BindableBase

        Protected Sub New()
        End Sub

    End Class

End Namespace
