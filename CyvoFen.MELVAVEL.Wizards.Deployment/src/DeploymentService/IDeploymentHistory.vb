' Declares a WCF service contract whose single operation lets a client send a
' MELVAVELDeploymentHistory object to the service as a one-way message.
Option Strict On
Option Explicit On


Namespace DeploymentService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="DeploymentService.IDeploymentHistory")>  _
    Public Interface IDeploymentHistory
        
        ''' <summary>
        ''' Because the operation is one-way, the caller gets no reply, so it cannot learn from this
        ''' call whether the service processed the data.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(IsOneWay:=true, Action:="http://tempuri.org/IDeploymentHistory/ProcessDeploymentHistory")>  _
        Sub ProcessDeploymentHistory(ByVal DeploymentHistoryData As MELVAVELDeploymentHistory)
    End Interface
End Namespace
