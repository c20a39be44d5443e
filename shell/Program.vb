Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.ClinicServicesDataModule.Interface.Services
Imports TALMEBEX.ClinicServices.AdvancedSearch

''' <summary>Starts the example host.</summary>
Public Module Program

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.Run(Start())
    End Sub

    ''' <summary>
    ''' The shell's part: the root work item with the services that the host and the product's
    ''' other modules hand in, the main form with its MainWorkspace, and the module loaded through
    ''' its ModuleInitializer.
    ''' </summary>
    Public Function Start() As ShellForm
        Dim root As New WorkItem()
        root.Services.Add(Of IEntityTranslatorService)(New TALMEBEX.Infrastructure.Library.EntityTranslatorService())
        root.Services.Add(Of IClinicServicesDataModuleService)(New ClinicServicesDataModuleService())
        root.Services.Add(Of TALMEBEX.ClinicProxyService.IClinicProxyService)(New ClinicServer.ClinicProxyStandIn())
        root.Services.Add(Of TALMEBEX.SystemParameterController.Interface.Services.ISystemParameterService)(New ClinicServer.SystemParameterStandIn())
        root.Services.Add(Of TALMEBEX.CodeController.Interface.Services.ICodeService)(New ClinicServer.CodeStandIn())
        root.Services.Add(Of TALMEBEX.ErrorMessageController.Interface.Services.IErrorMessageService)(New ClinicServer.ErrorMessageStandIn())
        root.Services.Add(Of TALMEBEX.LAClinicCountiesController.Interface.Services.ILocalAgencyService)(New ClinicServer.LocalAgencyStandIn())
        root.Services.Add(Of TALMEBEX.LoginController.Interface.Services.ILoginService)(New ClinicServer.LoginStandIn())
        Dim form As ShellForm = root.Items.AddNew(Of ShellForm)()
        root.Workspaces.Add(form.MainWorkspace, "MainWorkspace")
        root.Items.AddNew(Of ModuleInitializer)().Load()
        Return form
    End Function

End Module
