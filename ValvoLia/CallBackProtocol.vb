''' <summary>
''' Affichage dans la fenêtre des traces.
''' </summary>
''' <param name="NewTab">Nouvel onglet ?</param>
''' <param name="HttpText">Il s'agit de traces http ?</param>
Public Delegate Sub CallBackProtocol(ByVal getText As String, ByVal getTextCount As Integer, ByVal pCharSet As String, ByVal pLORVATRO_R As ArrayList, ByVal pLORVATRO_H As ArrayList, ByVal strThreadName As String, ByVal startDate As Date, ByVal NewTab As Boolean, ByVal HttpText As String)
