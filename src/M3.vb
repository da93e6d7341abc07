Imports MCSSLibNet
''' <summary>
''' Wraps the MCSSLibNet scanner and raises Ev_Event with the text of every scan.
''' </summary>
Public Class M3

    Public Event Ev_Event(ByVal BarKod As String)

    Private barkod As String

    Dim ScanCtrl As MCSSLibNet.ScannerControl
    Dim bAc As Boolean = False
    Dim bKapat As Boolean = False
    Public VK_F22 As Integer = &H85 'for Trigger Key
    Public Sub New()
        Try
            ScanCtrl = New MCSSLibNet.ScannerControl        'declare first, before any event setting

            AddHandler ScanCtrl.ScannerDataEvent, AddressOf OnScanData 'register event

            If (ScanCtrl.ScanInit() <> 0) Then 'initial scanner
                MessageBox.Show("Scanner Init Fail~ " + ControlChars.Lf + " OTL")
            Else
                ' Sound and module options are applied only when ScanInit returns 0; on failure
                ' the hotkey is still registered.
                Call ScannerSetting()
            End If

            ScanCtrl.RegisterRecieveForm() 'use trigger key, you should register current form first (hot key is global)

            ' Hotkey id &H111 must match the id passed to UnRegHotKey in kapat.
            If (ScanCtrl.RegHotKey(&H111, Convert.ToUInt32(VK_F22), True) <> True) Then 'register &H85 as hotkey, return true: successful, false: failed 
                MessageBox.Show("RegHotKey fail")
            End If

        Catch ex As Exception
            MsgBox("Can't Open Scanner. Error:" & ex.Message)
        End Try
    End Sub
    Sub OnScanData(ByVal sender As Object, ByVal e As ScannerDataArgs)

        ''scan data event function
        barkod = e.ScanData
        ' Subscribers get the raw scan text; barkod keeps only the latest value.
        RaiseEvent Ev_Event(barkod)

    End Sub

    Private Sub ScannerSetting()
        ScanCtrl.UseDefaultSound(False, "\Windows\alarm1.wav")

        Dim mcmd_opt As MCModuleOption = New MCModuleOption(3, _
                                                            1, _
                                                            2)
        ScanCtrl.SetModuleOption(mcmd_opt)

    End Sub

    ''' <summary>
    ''' Setting True re-registers the trigger hotkey and calls ScanRead even if registration failed;
    ''' bAc then shows whether it worked. Setting False only stores the value.
    ''' </summary>
    Public Property Ac() As Boolean
        Get
            Return bAc
        End Get
        Set(ByVal value As Boolean)
            bAc = value

            If bAc = True Then

                If (ScanCtrl.RegHotKey(&H111, Convert.ToUInt32(VK_F22), True) <> True) Then 'register &H85 as hotkey, return true: successful, false: failed 
                    MessageBox.Show("RegHotKey fail")
                    bAc = False
                Else
                    bAc = True
                End If


                ScanCtrl.ScanRead()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Setting True unregisters the hotkey and always calls ScanClose; bKapat stays False if
    ''' unregistering fails.
    ''' </summary>
    Public Property kapat() As Boolean
        Get
            Return bKapat
        End Get
        Set(ByVal value As Boolean)
            bKapat = value

            If bKapat = True Then

                If (ScanCtrl.UnRegHotKey(&H111) <> True) Then 'unregister hotkey, return true: successful, false: failed 
                    MessageBox.Show("UnRegHotKey fail")
                    bKapat = False
                Else
                    bKapat = True
                End If

                ScanCtrl.ScanClose()

            End If

        End Set
    End Property
End Class
