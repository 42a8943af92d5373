' The host's command names (the 29 that 002's AspectConverter registers for the same host), each calling 004's handler for that job.
Imports Teigha.Runtime
Imports CyroLia.c
Imports HostMgd.ApplicationServices

Namespace DaldaTor
    Public Class RumbCommands
        <CommandMethod("Rumb_reg")>
        Public Sub RumbReg()
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
        End Sub
        <CommandMethod("Rumb_param")>
        Public Sub RumbParam()
            Application.ShowModalDialog(New frmParameter)
        End Sub
        <CommandMethod("Rumb_clean_param")>
        Public Sub RumbCleanParam()
            Application.ShowModalDialog(New frmCleanParametr)
        End Sub
        <CommandMethod("Rumb_digit")>
        Public Sub RumbDigit()
            ServerService.UncheckAspect()
        End Sub
        <CommandMethod("Rumb_Xml_open")>
        Public Sub RumbXmlOpen()
            StubProvider.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_Csv_open")>
        Public Sub RumbCsvOpen()
            StubProvider.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_Insert_Point")>
        Public Sub RumbInsertPoint()
            Application.ShowModalDialog(New frmInsertPoint)
        End Sub
        <CommandMethod("Rumb_Predobr")>
        Public Sub RumbPredobr()
            ServerService.ChangeMethod()
        End Sub
        <CommandMethod("Rumb_Reverse")>
        Public Sub Reverse()
            ServerService.ExitDialog()
        End Sub
        <CommandMethod("Rumb_TextToBlockRefAtrr")>
        Public Sub RumbTextToBlockRefAtrr()
            GroupOptions.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_DeclarRefAtrr")>
        Public Sub RumbDeclarRefAtrr()
            GroupOptions.UncheckAspect()
        End Sub
        <CommandMethod("Rumb_DesistRefAtrr")>
        Public Sub RumbDesistRefAtrr()
            GroupOptions.ChangeMethod()
        End Sub
        <CommandMethod("Rumb_RumbAbutOwn")>
        Public Sub RumbAbutOwn()
            GroupOptions.ExitDialog()
        End Sub
        <CommandMethod("Rumb_RumbLotData")>
        Public Sub RumbLotData()
            GroupOptions.BatchBuildForm()
        End Sub
        <CommandMethod("Rumb_RumbDrwNumb")>
        Public Sub RumbDrwNumb()
            MenuHelper.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_RumbDrwLotData")>
        Public Sub RumbDrwLotData()
            MenuHelper.UncheckAspect()
        End Sub
        <CommandMethod("Rumb_RumbOrderMap")>
        Public Sub RumbOrderMap()
            MenuHelper.ChangeMethod()
        End Sub
        <CommandMethod("Rumb_RumbGridRect")>
        Public Sub RumbGridRect()
            MenuHelper.ExitDialog()
        End Sub
        <CommandMethod("Rumb_EncryptData")>
        Public Sub RumbEncryptData()
            Application.ShowModalDialog(New frmEncryptedData)
        End Sub
        <CommandMethod("Rumb_Declar_digit")>
        Public Sub RumbDeclarDigit()
            ServerService.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_Create_Dwg_Table")>
        Public Sub RumbCreateDwgTable()
            ' Both arguments come from the constants table, as in 002's command.
            ResourceDictionary.BatchBuildCommand(DirectorySet.getIntItem(312), CBool(DirectorySet.getIntItem(316)))
        End Sub
        <CommandMethod("Rumb_Create_XML")>
        Public Sub RumbCreateXML()
            Application.ShowModalDialog(New frmSaveXml)
        End Sub
        <CommandMethod("Rumb_Modify_Parcel")>
        Public Sub RumbModifyParcel()
            NetworkLayout.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_Split_Parcel")>
        Public Sub RumbSplitParcel()
            PackageDesigner.BatchBuildCommand()
        End Sub
        <CommandMethod("РУМБРАЗДЕЛЗУ")>
        Public Sub RUMBRAZD_ZU()
            PackageDesigner.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_tmp")>
        Public Sub RumbTMP()
            ServerDictionary.BatchBuildCommand()
        End Sub
        <CommandMethod("Rumb_tmp_2")>
        Public Sub RumbTMP2()
            ServerDictionary.UncheckAspect()
        End Sub
        <CommandMethod("Rumb_Reshape_Parcel")>
        Public Sub RumbReshapeParcel()
            WindowLayout.BatchBuildCommand()
        End Sub
        <CommandMethod("РУМБПЕРЕРАСПРЕДЕЛЕНИЕ")>
        Public Sub RumbRaspredelenie()
            WindowLayout.BatchBuildCommand()
        End Sub
    End Class
End Namespace
