Imports System.ServiceModel

''' <summary>
''' The SOAP contract DataService serves at SOAP_BASE_ADRESS.
''' </summary>
<ServiceContract()>
Public Interface IDataService
    <OperationContract()>
    Function WriteData(pSender As String, pScan As String) As WriteDataResponse
End Interface
