''' <summary>
''' Start page: one button for each part of the program (configurator, datastore, report).
''' </summary>
Public Class ucDSprincipale
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The page only raises these events; the control that hosts it decides what each one opens.
    ''' </summary>
    Public Event cfgRTU()
    Public Event datastore()
    Public Event report()

    Public Sub New()
        BackgroundImage = My.Resources.Sfondo
        BackgroundImageLayout = ImageLayout.Stretch
        Dim pulsanti As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True,
                                                  .BackColor = Color.Transparent, .Location = New Point(40, 40)}
        ' Each lambda raises one event, and pulsante attaches it to the button's Click.
        pulsanti.Controls.Add(pulsante("Configurazione RTU / progetto", Sub() RaiseEvent cfgRTU()))
        pulsanti.Controls.Add(pulsante("Datastore", Sub() RaiseEvent datastore()))
        pulsanti.Controls.Add(pulsante("Report", Sub() RaiseEvent report()))
        Controls.Add(pulsanti)
    End Sub

    Private Function pulsante(ByVal testo As String, ByVal azione As Action) As Button
        Dim b As New Button With {.Text = testo, .Size = New Size(300, 60), .Font = New Font("Tahoma", 12.0!, FontStyle.Bold),
                                  .Margin = New Padding(10), .BackColor = Color.WhiteSmoke}
        ' The handler wraps azione in a lambda that drops sender and e, which an Action cannot
        ' take.
        AddHandler b.Click, Sub() azione()
        Return b
    End Function
End Class
