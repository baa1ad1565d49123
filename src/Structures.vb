''' <summary>Appareil trouvé par l'exploration du réseau</summary>
Public Structure OmronDevice
    Dim IPaddr As String
    Dim Model As String
    Dim Statut As Integer
    Dim FINS As Boolean
    Dim EIP As Boolean
End Structure

''' <summary>Code et son texte (modèles, erreurs)</summary>
Public Structure OmronCode
    Dim Code As String
    Dim msg As String
End Structure

''' <summary>Attributs de l'objet Identity d'un appareil EtherNet/IP</summary>
Public Structure EipDevice
    Dim ProductName As String
    Dim VendorID As Integer
    ''' <summary>Statut en texte hexadécimal</summary>
    Dim Status As String
    Dim DeviceType As Integer
    Dim ProductCode As Integer
    Dim Revision As String
    Dim SerialNumber As String
End Structure

''' <summary>Erreur décodée d'une réponse FINS</summary>
Public Structure FinsErreur
    Dim Code As String
    Dim Message As String
    Dim StatusMessage As String
    Dim Exist As Boolean
    Dim Fatal As Boolean
    Dim NonFatal As Boolean
    Dim Network As Boolean
End Structure
