Imports System.Data.SqlClient

''' <summary>The stand-ins scripts/standins.sh starts, and what the tests need around them.</summary>
Friend Module Helpers
    ' MYTSP_TEST_SQL / MYTSP_TEST_API point the tests at stand-ins on other ports.
    Friend ReadOnly ConnString As String = $"Data Source={If(Environment.GetEnvironmentVariable("MYTSP_TEST_SQL"), "127.0.0.1,14330")};Initial Catalog=mytspdatabase;User ID=sa;Password=sa"
    ''' <summary>
    ''' An environment variable overrides the default, as ConnString does for the SQL server.
    ''' </summary>
    Friend ReadOnly ApiRoot As String = If(Environment.GetEnvironmentVariable("MYTSP_TEST_API"), "http://127.0.0.1:18080")

    Friend Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Using cn As New SqlConnection(ConnString), cmd As New SqlCommand(sql, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Produces the SHA-512 hex form that LoggInUser takes, and that EnsureMailUser stores as
    ''' u_password.
    ''' </summary>
    Friend Function Sha512Hex(ByVal text As String) As String
        Dim h As New Global.Simple3Des.Hash(Global.Simple3Des.Hash.Provider.SHA512)
        h.Calculate(New Global.Simple3Des.Data(text))
        Return h.Value.Hex
    End Function

    ''' <summary>
    ''' Runs the action and answers every modal box it opens (OK); returns the texts the boxes showed.
    ''' </summary>
    Friend Function AnswerBoxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' The timer ticks on the UI thread, so it answers boxes while action waits in a modal
        ' loop.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Every modal form is answered with OK before it closes,
                                       ' dialogs included, with no set of forms already seen.
                                       If f.Modal Then
                                           texts.Add(String.Join(" ", AllTexts(f)))
                                           f.DialogResult = DialogResult.OK
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return texts
    End Function

    Private Iterator Function AllTexts(ByVal c As Control) As IEnumerable(Of String)
        ' Unlike the AllTexts in the start tests, the root control's own text, the caption, is
        ' included.
        If c.Text <> "" Then Yield c.Text
        For Each child As Control In c.Controls
            For Each s In AllTexts(child)
                Yield s
            Next
        Next
    End Function
End Module
