Imports Syvafen.Fenix.Internals
Imports Xunit

Public Class LogonLockTests
    <Fact>
    Public Sub LockAppliesFromItsStartUntilItsExpirationInclusive()
        Dim start As New Date(2024, 3, 1, 8, 0, 0)
        Dim lock As New LogonLock() With {.HasFrom = True, .From = start, .HasExpiration = True, .Expiration = start.AddHours(2)}
        Assert.False(lock.IsLockedAt(start.AddMinutes(-1)))
        Assert.True(lock.IsLockedAt(start))
        Assert.True(lock.IsLockedAt(start.AddHours(2)))
        Assert.False(lock.IsLockedAt(start.AddHours(2).AddSeconds(1)))

        lock.HasExpiration = False
        Assert.True(lock.IsLockedAt(start.AddYears(1)))
        Assert.Equal("(do odvolání)", lock.ExpirationAsText)
        lock.HasFrom = False
        Assert.False(lock.IsLockedAt(start))
    End Sub

    <Fact>
    Public Sub PeriodIsInvalidWhenItEndsBeforeItStartsOrInThePast()
        Dim lock As New LogonLock() With {.HasFrom = True, .From = Now.AddHours(2), .HasExpiration = True, .Expiration = Now.AddHours(1)}
        Assert.False(lock.IsValid())
        Assert.Contains("Neplatné hodnoty časů", lock.IsNotValidMessage)

        lock.From = Now.AddDays(-2)
        lock.Expiration = Now.AddDays(-1)
        Assert.False(lock.IsValid())

        lock.Expiration = lock.DefalutExpiration(Now)
        Assert.True(lock.IsValid())
    End Sub
End Class

Public Class LogOnLockDialogTests
    <Fact>
    Public Sub DialogShowsTheLockModeAndSwitchesItsPanels()
        Dim lock As New LogonLock() With {.HasFrom = True, .From = New Date(2030, 1, 2, 8, 0, 0), .HasExpiration = True, .Expiration = New Date(2030, 1, 3, 9, 30, 0), .Message = "Uzávěrka"}
        Dim view As New Forms.LogOnLockForm()
        Dim controller As New Forms.LogOnLockController(lock, view)
        controller.Show()
        Try
            Assert.True(view.LockModeLockedWithExpiration.Checked)
            Assert.True(view.LockModeLockedWithExpiration.Font.Bold)
            Assert.False(view.LockModeUnlocked.Font.Bold)
            Assert.True(view.ExpirationGroup.Visible)
            Assert.Equal(New Date(2030, 1, 3), view.ExpirationDate.Value.Date)
            Assert.Equal("Uzávěrka", view.MessageText.Text)

            view.LockModeLocked.Checked = True
            Assert.True(view.FromGroup.Visible)
            Assert.False(view.ExpirationGroup.Visible)
            Assert.True(view.LockModeLocked.Font.Bold)
        Finally
            view.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CheckerReadsTheLockFromTheConnectedDatabase()
        Dim ex = Assert.Throws(Of InvalidOperationException)(Function() New Forms.LogOnLockChecker().IsLocked())
        Assert.Equal("Not connected.", ex.Message)
    End Sub
End Class
