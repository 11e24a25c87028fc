Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test starts from a fresh base.mdb where enlace looks for it, opened by enlace as the program's
' start does, and ends with every window closed.
Public MustInherit Class Prueba
    Implements IDisposable
    Private WithEvents reloj As New Timer With {.Interval = 100, .Enabled = True}
    Private ReadOnly textos As New List(Of String)
    Private respuesta As DialogResult = DialogResult.OK

    Protected Sub New()
        GYM.conexion.Close()
        File.Delete(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "base.mdb"))
        GYM.enlace()
        Call New OleDbCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")), GYM.conexion).ExecuteNonQuery()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    Friend ReadOnly Property Forms As My.MyProject.MyForms
        Get
            Return My.MyProject.Forms
        End Get
    End Property

    ' The main window, open, with its first member picked by double-click.
    Friend Function SocioElegido() As GYM.Socios
        Dim s = Forms.Socios
        s.Show()
        DobleClick(s.DATASOCIOS, 0)
        Return s
    End Function

    ' Raises a control's event as a user's action does, through its protected On... method.
    Protected Shared Sub Disparar(control As Object, evento As String, args As EventArgs)
        control.GetType().GetMethod("On" & evento, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    Protected Shared Sub DobleClick(grilla As DataGridView, fila As Integer)
        Disparar(grilla, "CellMouseDoubleClick", New DataGridViewCellMouseEventArgs(0, fila, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
    End Sub

    ' Runs an action and returns the texts of the message boxes that it showed, answered so.
    Protected Function Mensajes(accion As Action, Optional respuesta As DialogResult = DialogResult.OK) As List(Of String)
        textos.Clear()
        Me.respuesta = respuesta
        accion()
        Return textos.ToList()
    End Function

    ' Every message box is answered by a timer, which ticks inside its modal loop, so none holds a run.
    Private Sub Responder(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(v) v.Modal).ToList()
            textos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
            f.DialogResult = respuesta
        Next
    End Sub
End Class
