' Lists the rows of the Cat table from an SQLite file next to the executable in a grid, and lets
' the user insert, update or delete one row through the text boxes below it. Each handler makes
' its own SQLite_NET on the shared path, opens it, runs one statement, then closes it. After every
' change the handler calls MakeGrid to reload the grid, then InitialControls to empty the input
' boxes. TextBox_No decides the mode: empty means a new row, filled means the row shown by a
' double-click.
Imports System.Data.SQLite
Imports System.IO
Imports System.Data

Public Class Form1
    Private DataBaseName As String = "SQlite_Sample_Yahoo.db"
    ''' <summary>
    ''' Builds the database path from the executable's folder plus DataBaseName. This relies on
    ''' DataBaseName being declared above, since field initializers run in declaration order. The
    ''' helper must be Shared because it runs during construction.
    ''' </summary>
    Dim StrDatabasePath As String = SetFolderNameAddYen(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)) & DataBaseName

#Region "フォームイベント"
    ''' <summary>
    ''' 起動時
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'DBファイル確認
        If File.Exists(StrDatabasePath) = False Then
            ' Stops here when the file is missing, so MakeGrid never runs against an absent
            ' database.
            MessageBox.Show(Me, StrDatabasePath & vbCrLf & "が見つかりません。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            Exit Sub
        End If

        'データグリッド作成
        Call MakeGrid()
        'フォーカス
        TextBox_Name.Focus()
    End Sub

    ''' <summary>
    ''' データの一覧を作成
    ''' </summary>
    Private Sub MakeGrid()
        Dim dtCat As DataTable
        Dim StrSQL As String = String.Empty
        ' A fresh connection object is made on every reload, matching the save and delete
        ' handlers.
        Dim DB As New SQLite_NET(StrDatabasePath)
        Try
            StrSQL = "SELECT No,Name,Sex,Age,KindCd,Favorite FROM Cat"
            DB.Open()
            dtCat = DB.ExecuteQuery(StrSQL)
            DB.Close()
            ' Shows the number of rows returned, not the number visible in the grid.
            Label_Count.Text = dtCat.Rows.Count.ToString
            '明細作成
            DataGridView1.DataSource = dtCat
            ' Every bound column is made read-only, so edits go only through the text boxes below
            ' and the Save button.
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).ReadOnly = True
            Next
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closes the connection again on the error path, where the Close inside the Try was
            ' skipped.
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' フォルダ名末尾に\を追加
    ''' </summary>
    ''' <param name="_StrFolderName"></param>
    ''' <returns></returns>
    Private Shared Function SetFolderNameAddYen(ByVal _StrFolderName As String) As String
        ' An empty folder name is returned unchanged rather than becoming a lone backslash.
        If _StrFolderName = String.Empty Then
            Return _StrFolderName
        End If

        '語尾が「\」でない場合付加
        If _StrFolderName.EndsWith("\") = False Then
            ' For example "C:\app" becomes "C:\app\", while "C:\app\" is left as is, so the file
            ' name can be appended directly.
            _StrFolderName = _StrFolderName & "\"
        End If

        Return _StrFolderName
    End Function

    ''' <summary>
    ''' サーチ条件領域クリア
    ''' </summary>
    Private Sub Button_Clear_Click(sender As Object, e As EventArgs) Handles Button_Clear.Click
        Call InitialControls(Me)

        'フォーカス
        TextBox_Name.Focus()
    End Sub

    ''' <summary>
    ''' 部品初期化
    ''' </summary>
    ''' <param name="hParent">親コントロール</param>
    Public Sub InitialControls(ByVal hParent As Control)
        ' Walks the whole control tree depth first, so text boxes inside panels or group boxes are
        ' cleared too.
        For Each hCtrl As Control In hParent.Controls
            '下位コントロールチェック
            If hCtrl.HasChildren Then
                '再帰的に実行
                InitialControls(hCtrl)
            End If

            ' TextBoxBase matches every text box kind, including multi-line and rich text boxes,
            ' and leaves other controls untouched.
            If TypeOf hCtrl Is TextBoxBase Then
                'テキストボックス
                hCtrl.Text = String.Empty

            End If
        Next
    End Sub

    ''' <summary>
    ''' ダブルクリックでデータを下の入力域にコピー
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        ' Guards against a double-click on an empty grid, where there is no row to copy.
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Cell names must match the column names in MakeGrid's SELECT. Filling TextBox_No here is
        ' what switches Save into update mode.
        TextBox_No.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("No").Value
        TextBox_Name.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Name").Value
        TextBox_Sex.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Sex").Value
        TextBox_Age.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Age").Value
        TextBox_KindCd.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("KindCd").Value
        TextBox_Favorite.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Favorite").Value
    End Sub

    ''' <summary>
    ''' 登録・更新
    ''' </summary>
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        Dim intMaxNo As Integer

        Dim sb As New System.Text.StringBuilder()
        Dim StrSQL As String = String.Empty

        Dim dtCat As DataTable
        Dim dr As DataRow

        'DB定義
        Dim DB As New SQLite_NET(StrDatabasePath)
        Try
            ' An empty No means no row was picked, so the row is inserted. Otherwise the row with
            ' that No is updated.
            If TextBox_No.Text = String.Empty Then
                '未表示の場合、登録
                If MessageBox.Show(Me, "新規登録しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                'MaxNo取得SQL作成
                StrSQL = "SELECT IFNULL(MAX(No),0) AS MaxNo FROM Cat"

                DB.Open()

                'データ取得
                dtCat = DB.ExecuteQuery(StrSQL)

                ' The aggregate query always returns exactly one row, so row 0 exists even when
                ' the table is empty.
                dr = dtCat.AsEnumerable()(0)
                ' IFNULL turns an empty table's null maximum into 0. A first row therefore gets No
                ' 1, and a table whose highest No is 7 gets 8.
                intMaxNo = dr("MaxNo") + 1

                'SQL作成
                sb.Append("INSERT INTO Cat(No,Name,Sex,Age,KindCd,Favorite) VALUES (").AppendLine()
                sb.Append(intMaxNo).Append(",").AppendLine()
                ' Each single quote is doubled so that it stays inside the SQL string literal. For
                ' example, O'Neil is written as 'O''Neil'.
                sb.Append("'").Append(TextBox_Name.Text.Replace("'", "''")).Append("',").AppendLine()
                sb.Append("'").Append(TextBox_Sex.Text.Replace("'", "''")).Append("',").AppendLine()
                ' Age is written as a quoted text literal, the same as the other fields.
                sb.Append("'").Append(TextBox_Age.Text.Replace("'", "''")).Append("',").AppendLine()
                sb.Append("'").Append(TextBox_KindCd.Text.Replace("'", "''")).Append("',").AppendLine()
                sb.Append("'").Append(TextBox_Favorite.Text.Replace("'", "''")).Append("')")

                StrSQL = sb.ToString()

                '登録
                DB.ExecuteNonQuery(StrSQL)
                DB.Close()

                '再検索
                Call MakeGrid()

                '入力域クリア
                Call InitialControls(Me)
                'フォーカス
                TextBox_Name.Focus()
            Else
                '表示されている場合、更新
                If MessageBox.Show(Me, "更新登録しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                'SQL作成
                sb.Append("UPDATE Cat SET").AppendLine()
                sb.Append("Name = '").Append(TextBox_Name.Text.Replace("'", "''")).Append("',").AppendLine()
                sb.Append("Sex = '").Append(TextBox_Sex.Text.Replace("'", "''")).Append("',").AppendLine()
                sb.Append("Age = '").Append(TextBox_Age.Text.Replace("'", "''")).Append("',").AppendLine()
                sb.Append("KindCd = '").Append(TextBox_KindCd.Text.Replace("'", "''")).Append("',").AppendLine()
                sb.Append("Favorite = '").Append(TextBox_Favorite.Text.Replace("'", "''")).Append("'").AppendLine()
                sb.Append("WHERE").AppendLine()
                ' CLng throws on non-numeric text, and the Catch below reports it as an error
                ' message.
                sb.Append("No = ").Append(CLng(TextBox_No.Text))

                StrSQL = sb.ToString()

                DB.Open()
                '更新
                DB.ExecuteNonQuery(StrSQL)
                DB.Close()

                '再検索
                Call MakeGrid()

                '入力域クリア
                Call InitialControls(Me)
                'フォーカス
                TextBox_Name.Focus()
            End If

            ' This message is shown after both an insert and an update. The early Exit Sub on "No"
            ' skips it.
            MessageBox.Show(Me, "登録しました。", "完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 削除
    ''' </summary>
    Private Sub Button_Delete_Click(sender As Object, e As EventArgs) Handles Button_Delete.Click
        Dim sb As New System.Text.StringBuilder()
        Dim StrSQL As String = String.Empty

        Dim DB As New SQLite_NET(StrDatabasePath)

        Try
            ' A row must first be loaded by a double-click, because the key comes from TextBox_No.
            If TextBox_No.Text = String.Empty Then
                '未表示の場合、エラー
                MessageBox.Show(Me, "削除するデータを表示させてください。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '表示されている場合、削除
            If MessageBox.Show(Me, "No=" & TextBox_No.Text & " のデータを削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            'SQL作成
            sb.Append("DELETE FROM Cat ").AppendLine()
            sb.Append("WHERE").AppendLine()
            ' Deletes by the numeric No only, so only the row with that key is removed.
            sb.Append("No = ").Append(CLng(TextBox_No.Text))

            StrSQL = sb.ToString()

            DB.Open()
            '削除
            DB.ExecuteNonQuery(StrSQL)
            DB.Close()


            '再検索
            Call MakeGrid()

            '入力域クリア
            Call InitialControls(Me)
            'フォーカス
            TextBox_Name.Focus()

            ' Shown only after the reload and the clearing of the input boxes have finished.
            MessageBox.Show(Me, "削除しました。", "完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Also runs after the early Exit Sub branches, because Finally runs on every exit from
            ' the Try.
            DB.Close()
        End Try
    End Sub
#End Region

End Class
