' A Windows Forms dialog that edits one stored table-options record: a reservation length picked
' from a combo box and seven colours shown as label back colours. On load it reads the stored
' record, or builds one from defaults and marks it new, fills the combo from the general options'
' granularity, then copies the record onto the controls. Edits set a shared dirty flag. OK writes
' the record inside a database transaction as an add or an update, and closing by Cancel or the
' window first asks whether to save pending changes.
Imports rmsDefinitions.Messages
Imports rmsDefinitions.Constants

Partial Public Class TableOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ' declarations
    Private mobjTableOptions As rmsDefinitions.TableOptions
    Private mblnLoading As Boolean
    ''' <summary>
    ''' Set by a changed colour, any combo selection change or a reset. Cleared at the end of
    ''' loading and after a committed save, and Save does nothing while it is False.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Lets CloseIt return at once when the Closing event is raised by its own Me.Close call, so
    ''' the user is not asked twice.
    ''' </summary>
    Private mblnClosing As Boolean
    ''' <summary>
    ''' True only when no stored record existed, and it makes Save call Add instead of Update.
    ''' </summary>
    Private mblnNew As Boolean

    ''' <summary>
    ''' The combo list must be loaded before ObjectToForm sets SelectedValue, or no item matches.
    ''' Setting the selection can raise SelectedIndexChanged, which is why dirty is cleared
    ''' afterwards.
    ''' </summary>
    Private Sub TableOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        mblnLoading = True

        GetTableOptions()
        SetReservationLengthCombo()
        ObjectToForm()

        Me.Text = GetString(904)

        mblnDirty = False
        mblnLoading = False
    End Sub

    Private Sub FormHelpRequested(ByVal sender As System.Object, _
            ByVal hlpevent As System.Windows.Forms.HelpEventArgs) _
            Handles MyBase.HelpRequested

    End Sub

    ''' <summary>
    ''' When CloseIt refuses, the close is cancelled and the closing flag is reset so a later
    ''' attempt prompts again.
    ''' </summary>
    Private Sub TableOptions_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim blnClosed As Boolean

        blnClosed = CloseIt()

        If blnClosed = False Then
            e.Cancel = True
            mblnClosing = False
        End If
    End Sub

    ''' <summary>
    ''' Dirty is set only when the ARGB value differs, so picking the same colour again changes
    ''' nothing. ToArgb is compared because Color.Red and Color.FromArgb(&amp;HFFFF0000) are unequal
    ''' as Color values but equal as ARGB. The six handlers below follow the same pattern.
    ''' </summary>
    Private Sub btnMovable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovable.Click
        Dim objColor As Color
        objColor = lblMovableColor.BackColor

        If dlgBackColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblMovableColor.BackColor = dlgBackColor.Color
            If Not objColor.ToArgb = dlgBackColor.Color.ToArgb Then
                mblnDirty = True
            End If
        End If
    End Sub

    Private Sub btnFixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixed.Click
        Dim objColor As Color
        objColor = lblFixedColor.BackColor

        If dlgBackColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblFixedColor.BackColor = dlgBackColor.Color
            If Not objColor.ToArgb = dlgBackColor.Color.ToArgb Then
                mblnDirty = True
            End If
        End If
    End Sub

    Private Sub btnInUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInUse.Click
        Dim objColor As Color
        objColor = lblInUse.BackColor

        If dlgBackColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblInUse.BackColor = dlgBackColor.Color
            If Not objColor.ToArgb = dlgBackColor.Color.ToArgb Then
                mblnDirty = True
            End If
        End If
    End Sub

    Private Sub btnWithin30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithin30.Click
        Dim objColor As Color
        objColor = lblWithin30.BackColor

        If dlgBackColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblWithin30.BackColor = dlgBackColor.Color
            If Not objColor.ToArgb = dlgBackColor.Color.ToArgb Then
                mblnDirty = True
            End If
        End If
    End Sub

    Private Sub btnWithin60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithin60.Click
        Dim objColor As Color
        objColor = lblWithin60.BackColor

        If dlgBackColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblWithin60.BackColor = dlgBackColor.Color
            If Not objColor.ToArgb = dlgBackColor.Color.ToArgb Then
                mblnDirty = True
            End If
        End If
    End Sub

    Private Sub btnWithin90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithin90.Click
        Dim objColor As Color
        objColor = lblWithin90.BackColor

        If dlgBackColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblWithin90.BackColor = dlgBackColor.Color
            If Not objColor.ToArgb = dlgBackColor.Color.ToArgb Then
                mblnDirty = True
            End If
        End If
    End Sub

    Private Sub btnWithin120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithin120.Click
        Dim objColor As Color
        objColor = lblWithin120.BackColor

        If dlgBackColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblWithin120.BackColor = dlgBackColor.Color
            If Not objColor.ToArgb = dlgBackColor.Color.ToArgb Then
                mblnDirty = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Replaces every value with the defaults and redraws the controls, marking dirty even if the
    ''' values were already the defaults.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        SetDefaultValues()
        mblnDirty = True
    End Sub


    ''' <summary>
    ''' On success CloseIt has already called Me.Close with the closing flag set, so the Closing
    ''' event it raises returns without prompting.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim blnClosed As Boolean

        blnClosed = CloseIt()

        If blnClosed = False Then
            mblnClosing = False
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' A failed save leaves the form open with no DialogResult. After a successful save dirty is
    ''' False, so the Closing path asks nothing.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim blnSaved As Boolean

        blnSaved = Save()

        If blnSaved Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub


    Private Sub SetReservationLengthCombo()
        Dim objSettings As rmsDefinitions.Options

        ' The general options' Granularity decides which reservation lengths the list offers.
        objSettings = rmsInterface.optionsInterface.GetOptions

        rmsInterface.optionsInterface.LoadReservationLengthList( _
                cboReservationLength, _
                objSettings.Granularity)

    End Sub

    Private Sub GetTableOptions()

        mblnNew = False

        mobjTableOptions = rmsInterface.TableOptionsInterface.GetTableOptions

        ' A Nothing result means no record is stored yet. ObjectToForm inside SetDefaultValues
        ' runs before the combo is filled, and the load handler repeats it afterwards.
        If mobjTableOptions Is Nothing Then
            mobjTableOptions = New rmsDefinitions.TableOptions
            SetDefaultValues()
            mblnNew = True
        End If
    End Sub

    Private Sub SetDefaultValues()
        Dim objDefaultOptions As New rmsDefinitions.TableOptions

        objDefaultOptions = rmsInterface.TableOptionsInterface.GetDefaults

        ' Values are copied onto the existing record, so the object later passed to Add or Update
        ' stays the same one.
        mobjTableOptions.InUseLength = objDefaultOptions.InUseLength
        mobjTableOptions.MovableColor = objDefaultOptions.MovableColor
        mobjTableOptions.FixedColor = objDefaultOptions.FixedColor
        mobjTableOptions.InUseColor = objDefaultOptions.InUseColor
        mobjTableOptions.Within30Color = objDefaultOptions.Within30Color
        mobjTableOptions.Within60Color = objDefaultOptions.Within60Color
        mobjTableOptions.Within90Color = objDefaultOptions.Within90Color
        mobjTableOptions.Within120Color = objDefaultOptions.Within120Color

        ObjectToForm()

    End Sub

    ''' <summary>
    ''' Colours are stored as ARGB integers, so -16777216 (&amp;HFF000000) becomes opaque black.
    ''' </summary>
    Private Sub ObjectToForm()

        With mobjTableOptions
            cboReservationLength.SelectedValue = .InUseLength
            lblMovableColor.BackColor = Color.FromArgb(.MovableColor)
            lblFixedColor.BackColor = Color.FromArgb(.FixedColor)
            lblInUse.BackColor = Color.FromArgb(.InUseColor)
            lblWithin30.BackColor = Color.FromArgb(.Within30Color)
            lblWithin60.BackColor = Color.FromArgb(.Within60Color)
            lblWithin90.BackColor = Color.FromArgb(.Within90Color)
            lblWithin120.BackColor = Color.FromArgb(.Within120Color)
        End With

    End Sub

    Private Sub cboReservationLength_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReservationLength.SelectedIndexChanged
        mblnDirty = True
    End Sub

#Region " Closing and Saving "

    ''' <summary>
    ''' True means the form may close. mblnClosing is set in both branches, and callers put it back
    ''' to False when False is returned.
    ''' </summary>
    Private Function CloseIt() As Boolean
        Dim blnClosed As Boolean

        ' if we are currently trying to close, return
        If mblnClosing Then Return True

        ' make sure we aren't currently in the mids of closing (to prevent recursion)
        blnClosed = SaveIfDirty()

        If blnClosed Then
            mblnClosing = True
            Me.Close()
            Return True
        Else
            ' couldn't save, don't close
            mblnClosing = True
            Return False
        End If
    End Function


#End Region

#Region " Data Access "

    ''' <summary>
    ''' The only call passes mobjTableOptions, so the length written through the parameter and the
    ''' colours written to the field land on the same record. ToArgb reverses the FromArgb in
    ''' ObjectToForm.
    ''' </summary>
    Private Sub FormToObject(ByRef objTableOptions As rmsDefinitions.TableOptions)
        objTableOptions.InUseLength = cboReservationLength.SelectedValue
        mobjTableOptions.MovableColor = lblMovableColor.BackColor.ToArgb
        mobjTableOptions.FixedColor = lblFixedColor.BackColor.ToArgb
        mobjTableOptions.InUseColor = lblInUse.BackColor.ToArgb
        mobjTableOptions.Within30Color = lblWithin30.BackColor.ToArgb
        mobjTableOptions.Within60Color = lblWithin60.BackColor.ToArgb
        mobjTableOptions.Within90Color = lblWithin90.BackColor.ToArgb
        mobjTableOptions.Within120Color = lblWithin120.BackColor.ToArgb
    End Sub

    Private Function ValidateOptions() As Boolean

        Return True

    End Function

    Private Function Save() As Boolean
        Dim blnSuccess As Boolean

        'if not dirty, just return true
        If mblnDirty = False Then Return True


        ' Any failure below returns False with dirty still set, so a later close will ask again.
        Cursor.Current = Cursors.WaitCursor

        ' update the object with the values of the form
        FormToObject(mobjTableOptions)
        If Not ValidateOptions() Then Return False

        blnSuccess = True

        If blnSuccess Then
            rmsDataAccess.dbSQLBase.BeginTransaction()
            If mblnNew Then
                ' Add signals failure with -1 and Update with False. Either way the transaction is
                ' rolled back and nothing is committed.
                If rmsInterface.TableOptionsInterface.Add(mobjTableOptions) = -1 Then
                    rmsDataAccess.dbSQLBase.RollbackTransaction()
                    Return False
                End If
            Else
                If Not rmsInterface.TableOptionsInterface.Update(mobjTableOptions) Then
                    rmsDataAccess.dbSQLBase.RollbackTransaction()
                    Return False
                End If
            End If

            rmsDataAccess.dbSQLBase.CommitTransaction()

            mblnDirty = False

            Return True
        Else
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Any answer other than Yes discards the edits and allows the close. Yes allows it only if the
    ''' save succeeds.
    ''' </summary>
    Private Function SaveIfDirty() As Boolean

        If mblnDirty Then
            Select Case ShowQuestion(807)
                Case MsgBoxResult.Yes
                    Return Save()
                Case Else
                    Return True
            End Select
        Else
            Return True
        End If
    End Function

#End Region

End Class
