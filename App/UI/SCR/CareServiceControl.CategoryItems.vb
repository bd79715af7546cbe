' Fills a category combo box with name/code pairs from the "A1" special settings list, choosing
' each pair according to flag values in a care service's search configuration. addItemForService
' loads the settings once, tests the flags in a fixed order, and for each match uses
' searchForKubun to find the entry by code, then appends its name to Items and its code to
' SubItems. For some Syoguksn values, which code is used depends on whether the service's start
' month is before 202606. The remaining helpers build a CareService from the form's inputs, reset
' the start-date input, and set a combo box's back colour according to whether it is enabled.
Option Strict Off
Imports UI.Base
Imports UI.Base.MasterBaseForm

Namespace UI.SCR

    Partial Public Class CareServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

        ''' <summary>
        ''' Appends one entry for each matching flag and never clears control first, so calling it
        ''' twice for the same control leaves duplicate entries. The control is passed ByRef, but
        ''' only its Items and SubItems collections are changed; the reference itself is not
        ''' reassigned. Entries appear in the order of the checks below, not in code order, so for
        ''' example code 64 comes before 46.
        ''' </summary>
        Public Sub addItemForService(service As Business.Master.TO.CareService, ByRef control As CustomControl.CustomComboBox)
            Dim searchConfig As Business.Master.TO.ServiceSearchConfiguration = service.GetSearchConfiguration()

            Dim controlConfig As Business.Master.TO.ServiceControlConfiguration = service.GetControlConfiguration()

            Dim svcMasterController As Controller.Master.ServiceMasterDataController = New Controller.Master.ServiceMasterDataController()
            ' The "A1" list is fetched once and shared by every searchForKubun call below, so each
            ' matched flag needs its code to be present in this list or the lookup fails.
            Dim specialSettings As IList = svcMasterController.GetSpecialSettings("A1")

            ' Every flag value is compared with a case-sensitive String.Equals, so a getter that
            ' returns Nothing raises NullReferenceException instead of skipping the entry.
            If searchConfig.GetSpecialAreaAdder().Equals("2") Then
                Dim kubun01 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "01")
                ' The value returned by Items.Add is used as the key under which the code is
                ' stored in SubItems, which ties each displayed name to its code.
                Dim key = control.Items.Add(kubun01.GetName())
                control.SubItems.Add(key, kubun01.GetCode())
            End If

            If searchConfig.GetOfficedivision().Equals("2") Then
                Dim kubun10 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "10")
                Dim key = control.Items.Add(kubun10.GetName())
                control.SubItems.Add(key, kubun10.GetCode())
            End If

            If searchConfig.GetAreaivision().Equals("2") Then
                Dim kubun11 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "11")
                Dim key = control.Items.Add(kubun11.GetName())
                control.SubItems.Add(key, kubun11.GetCode())

            End If

            ' Syoguksn values "3" to "6" map to codes 15 to 18 whatever the start date is, while
            ' other Syoguksn values are handled in the date-dependent block further down. Because
            ' the getter returns a single value, at most one of these Syoguksn branches adds an
            ' entry per call.
            If searchConfig.GetSyoguksn().Equals("3") Then
                Dim kubun15 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "15")
                Dim key = control.Items.Add(kubun15.GetName())
                control.SubItems.Add(key, kubun15.GetCode())

            End If

            If searchConfig.GetSyoguksn().Equals("4") Then
                Dim kubun16 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "16")
                Dim key = control.Items.Add(kubun16.GetName())
                control.SubItems.Add(key, kubun16.GetCode())

            End If

            If searchConfig.GetSyoguksn().Equals("5") Then
                Dim kubun17 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "17")
                Dim key = control.Items.Add(kubun17.GetName())
                control.SubItems.Add(key, kubun17.GetCode())

            End If

            If searchConfig.GetSyoguksn().Equals("6") Then
                Dim kubun18 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "18")
                Dim key = control.Items.Add(kubun18.GetName())
                control.SubItems.Add(key, kubun18.GetCode())

            End If

            If searchConfig.GetSybsgsn().Equals("2") Then
                Dim kubun20 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "20")
                Dim key = control.Items.Add(kubun20.GetName())
                control.SubItems.Add(key, kubun20.GetCode())


            End If

            If searchConfig.GetSmbldgsn().Equals("2") Then
                Dim kubun25 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "25")
                Dim key = control.Items.Add(kubun25.GetName())
                control.SubItems.Add(key, kubun25.GetCode())
            End If

            ' TokuteiSyoguksn has two separate values: "2" gives code 30 and "3" gives code 31.
            If searchConfig.GetTokuteiSyoguksn().Equals("2") Then
                Dim kubun30 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "30")
                Dim key = control.Items.Add(kubun30.GetName())
                control.SubItems.Add(key, kubun30.GetCode())

            End If

            If searchConfig.GetTokuteiSyoguksn().Equals("3") Then
                Dim kubun31 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "31")
                Dim key = control.Items.Add(kubun31.GetName())
                control.SubItems.Add(key, kubun31.GetCode())

            End If

            If searchConfig.GetKaigoKansenTokurei().Equals("2") Then
                Dim kubun41 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "41")
                Dim key = control.Items.Add(kubun41.GetName())
                control.SubItems.Add(key, kubun41.GetCode())


            End If

            If searchConfig.GetKansenTiaou().Equals("2") Then
                Dim kubun42 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "42")
                Dim key = control.Items.Add(kubun42.GetName())
                control.SubItems.Add(key, kubun42.GetCode())


            End If

            If searchConfig.GetTokuteiV().Equals("2") Then
                Dim kubun43 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "43")
                Dim key = control.Items.Add(kubun43.GetName())
                control.SubItems.Add(key, kubun43.GetCode())

            End If

            If searchConfig.GetSeikatuRiha().Equals("2") Then
                Dim kubun44 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "44")
                Dim key = control.Items.Add(kubun44.GetName())
                control.SubItems.Add(key, kubun44.GetCode())

            End If

            ' This flag is matched on "1", unlike most of the others here, which are matched on
            ' "2".
            If searchConfig.GetIkouMitei().Equals("1") Then
                Dim kubun45 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "45")
                Dim key = control.Items.Add(kubun45.GetName())
                control.SubItems.Add(key, kubun45.GetCode())

            End If
            If searchConfig.GetKaigoGyomuKeikakuMisakutei().Equals("2") Then
                Dim kubun64 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "64")
                Dim key = control.Items.Add(kubun64.GetName())
                control.SubItems.Add(key, kubun64.GetCode())
            End If
            ' Code 46 is added after code 64 because of where this check sits, so the display
            ' order follows the order of these checks and not the numbers.
            If searchConfig.GetBaseupSienKsn().Equals("2") Then
                Dim kubun As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "46")
                Dim key = control.Items.Add(kubun.GetName())
                control.SubItems.Add(key, kubun.GetCode())
            End If

            ' Compares the first six characters of the start date, a year and month in yyyyMM
            ' form, with "202606". For fixed-width digit strings, string order is the same as date
            ' order. For example, "20260501" gives "202605", which sorts before "202606", so the
            ' first branch runs; "20260601" gives "202606", which is not less, so the Else branch
            ' runs. A start date shorter than six characters makes Substring throw.
            If service.GetStartDate().Substring(0, 6).CompareTo("202606") < 0 Then

                If searchConfig.GetSyoguksn().Equals("2") Then
                    Dim kubun14 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "14")
                    Dim key = control.Items.Add(kubun14.GetName())
                    control.SubItems.Add(key, kubun14.GetCode())

                End If

                ' Before the threshold, several values share a code: "7" and "6" both give 18, "8"
                ' and "5" both give 17, and "9" and "2" both give 14.
                If searchConfig.GetSyoguksn().Equals("7") Then
                    Dim kubun18 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "18")
                    Dim key = control.Items.Add(kubun18.GetName())
                    control.SubItems.Add(key, kubun18.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("8") Then
                    Dim kubun17 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "17")
                    Dim key = control.Items.Add(kubun17.GetName())
                    control.SubItems.Add(key, kubun17.GetCode())
                End If

                If searchConfig.GetSyoguksn().Equals("9") Then
                    Dim kubun14 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "14")
                    Dim key = control.Items.Add(kubun14.GetName())
                    control.SubItems.Add(key, kubun14.GetCode())

                End If

                ' Letters "A" through "R" (there is no "I", "O" or "Q") map to codes 49 through 63
                ' in sequence. From 202606 onward, only "A" is still mapped; "B" through "R" add
                ' nothing.
                If searchConfig.GetSyoguksn().Equals("A") Then
                    Dim kubun49 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "49")
                    Dim key = control.Items.Add(kubun49.GetName())
                    control.SubItems.Add(key, kubun49.GetCode())


                End If

                If searchConfig.GetSyoguksn().Equals("B") Then
                    Dim kubun50 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "50")
                    Dim key = control.Items.Add(kubun50.GetName())
                    control.SubItems.Add(key, kubun50.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("C") Then
                    Dim kubun51 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "51")
                    Dim key = control.Items.Add(kubun51.GetName())
                    control.SubItems.Add(key, kubun51.GetCode())
                End If

                If searchConfig.GetSyoguksn().Equals("D") Then
                    Dim kubun52 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "52")
                    Dim key = control.Items.Add(kubun52.GetName())
                    control.SubItems.Add(key, kubun52.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("E") Then
                    Dim kubun53 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "53")
                    Dim key = control.Items.Add(kubun53.GetName())
                    control.SubItems.Add(key, kubun53.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("F") Then
                    Dim kubun54 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "54")
                    Dim key = control.Items.Add(kubun54.GetName())
                    control.SubItems.Add(key, kubun54.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("G") Then
                    Dim kubun55 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "55")
                    Dim key = control.Items.Add(kubun55.GetName())
                    control.SubItems.Add(key, kubun55.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("H") Then
                    Dim kubun56 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "56")
                    Dim key = control.Items.Add(kubun56.GetName())
                    control.SubItems.Add(key, kubun56.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("J") Then
                    Dim kubun57 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "57")
                    Dim key = control.Items.Add(kubun57.GetName())
                    control.SubItems.Add(key, kubun57.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("K") Then
                    Dim kubun58 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "58")
                    Dim key = control.Items.Add(kubun58.GetName())
                    control.SubItems.Add(key, kubun58.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("L") Then
                    Dim kubun59 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "59")
                    Dim key = control.Items.Add(kubun59.GetName())
                    control.SubItems.Add(key, kubun59.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("M") Then
                    Dim kubun60 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "60")
                    Dim key = control.Items.Add(kubun60.GetName())
                    control.SubItems.Add(key, kubun60.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("N") Then
                    Dim kubun61 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "61")
                    Dim key = control.Items.Add(kubun61.GetName())
                    control.SubItems.Add(key, kubun61.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("P") Then
                    Dim kubun62 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "62")
                    Dim key = control.Items.Add(kubun62.GetName())
                    control.SubItems.Add(key, kubun62.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("R") Then
                    Dim kubun63 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "63")
                    Dim key = control.Items.Add(kubun63.GetName())
                    control.SubItems.Add(key, kubun63.GetCode())

                End If
            Else

                ' From 202606 onward, "2", "7", "S", "8" and "T" map to new codes 65 to 69, while
                ' "9" still gives 14 and "A" still gives 49.
                If searchConfig.GetSyoguksn().Equals("2") Then
                    Dim kubun65 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "65")
                    Dim key = control.Items.Add(kubun65.GetName())
                    control.SubItems.Add(key, kubun65.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("7") Then
                    Dim kubun66 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "66")
                    Dim key = control.Items.Add(kubun66.GetName())
                    control.SubItems.Add(key, kubun66.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("S") Then
                    Dim kubun67 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "67")
                    Dim key = control.Items.Add(kubun67.GetName())
                    control.SubItems.Add(key, kubun67.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("8") Then
                    Dim kubun68 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "68")
                    Dim key = control.Items.Add(kubun68.GetName())
                    control.SubItems.Add(key, kubun68.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("T") Then
                    Dim kubun69 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "69")
                    Dim key = control.Items.Add(kubun69.GetName())
                    control.SubItems.Add(key, kubun69.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("9") Then
                    Dim kubun14 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "14")
                    Dim key = control.Items.Add(kubun14.GetName())
                    control.SubItems.Add(key, kubun14.GetCode())

                End If

                If searchConfig.GetSyoguksn().Equals("A") Then
                    Dim kubun49 As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "49")
                    Dim key = control.Items.Add(kubun49.GetName())
                    control.SubItems.Add(key, kubun49.GetCode())

                End If
            End If

            ' This always disables the icmb_Kubun field, whichever combo box was passed in as
            ' control, and it runs even when no flag matched and nothing was added.
            icmb_Kubun.Enabled = False

        End Sub


        ''' <summary>
        ''' Scans the whole list on each call and returns the first CodeName whose code equals the
        ''' argument, in list order. If no entry matches, list(0) throws
        ''' ArgumentOutOfRangeException. An element that is not a CodeName makes DirectCast throw
        ''' InvalidCastException, and an entry whose GetCode returns Nothing causes a
        ''' NullReferenceException.
        ''' </summary>
        Public Function searchForKubun(specialSettings As IList, code As String) As Business.ControlMaster.TO.CodeName
            Dim list = (From obj In specialSettings
                             Where DirectCast(obj, Business.ControlMaster.TO.CodeName).GetCode().Equals(code)).ToList()

            Return DirectCast(list(0), Business.ControlMaster.TO.CodeName)

        End Function

        ''' <summary>
        ''' Builds a CareService that is not persisted, using the selected service kind, the text in
        ''' ied_Code, and the period start and end taken from the two date inputs. The end date is
        ''' converted with False where the start date uses True.
        ''' </summary>
        Private Function getSampleServiceEntity() As Business.Master.TO.CareService

            Dim tmpService As Business.Master.TO.CareService = New Business.Master.TO.CareService()
            tmpService.SetServiceKindCode(GetSelectedServiceKind().GetServiceKindCode())
            tmpService.SetServiceItemCode(ied_Code.Text)
            tmpService.SetStartDate(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True))
            ' If the end date is empty, this writes the maximum month returned by
            ' GetMaxDominicalMonth into idt_KikanEnd itself, not just into the returned entity, so
            ' the user sees the filled-in value on the form after this call.
            If idt_KikanEnd.DominicalDate.Equals("") Then
                idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth()
            End If
            ' The end date is read back from JapaneseDate after the fallback above, so an empty
            ' input still produces an end date on the entity.
            tmpService.SetEndDate(Util.DateUtil.ToDominicalDate(idt_KikanEnd.JapaneseDate, False))

            Return tmpService
        End Function

        ''' <summary>
        ''' Clears the start-date input and selects the entry at index 1 of its Gengou list;
        ''' serviceKindCode does not affect the result.
        ''' </summary>
        Private Sub SetKikanStart(serviceKindCode As String)
            idt_KikanStart.DominicalDate = String.Empty
            idt_KikanStart.Gengou.SelectedIndex = 1
        End Sub

        ''' <summary>
        ''' A disabled combo box always gets SystemColors.Control, whatever colour is passed in, so
        ''' the colour tracks the state at the time of the call. Calling this before changing
        ''' Enabled leaves the colour out of step until it is called again.
        ''' </summary>
        Private Sub SetComboBoxBackColor(color As Drawing.Color, ComboBox As CustomControl.CustomComboBox)
            If ComboBox.Enabled Then
                ComboBox.BackColor = color
            Else
                ComboBox.BackColor = System.Drawing.SystemColors.Control
            End If
        End Sub

    End Class

End Namespace
