/*
 * Tests drive the quiz program through its console by replacing standard input with typed lines,
 * capturing what it prints and then reading the data files it writes beside the test binary. The
 * constructor resets those files before each test. Helpers register users the way a person would
 * at the prompt. The tests then cover checking logins and passwords, scoring a quiz from a subject
 * file, listing personal results and the top twenty, changing a user's details, and creating and
 * editing quiz files.
 */
using System;
using System.IO;
using System.Linq;
using Exemc_;
using Xunit;

// Every test starts from empty data files beside the program, made by ExFile as the program's start does.
public class QuizTests
{
    /// <summary>
    /// The first test asserts that the program's own paths equal these, so files written by the
    /// program and files read here are the same ones.
    /// </summary>
    static string Beside(string name) => Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name);

    public QuizTests()
    {
        // Includes the three subject quiz files, so questions written by one test cannot reach the
        // next; deleting a missing file is not an error.
        foreach (var name in new[] { "login.txt", "password.txt", "date.txt", "user.txt", "results.txt", "История.txt", "География.txt", "Биология.txt" })
            File.Delete(Beside(name));
        Program.ExFile();
    }

    // Feeds the console the lines a user types and returns what the program wrote.
    static string Run(string typed, Action action)
    {
        var shown = new StringWriter();
        // Console redirection is global and is not restored, so each Run simply replaces the
        // previous reader and writer.
        Console.SetIn(new StringReader(typed));
        Console.SetOut(shown);
        action();
        return shown.ToString();
    }

    /// <summary>
    /// GetLogin reads login, password and date in that order, one line each.
    /// </summary>
    static void Register(string login, string password, string date) =>
        Run($"{login}\n{password}\n{date}\n", () => new Program.Login().GetLogin());

    [Fact]
    public void StartCreatesTheDataFilesBesideTheProgram()
    {
        Assert.True(File.Exists(Beside("results.txt")));
        Assert.Equal(Beside("login.txt"), Program.Login.lpath);
        Assert.Equal(Beside("История.txt"), Program.Login.history);
    }

    [Fact]
    public void RegisterStoresLoginPasswordAndDateOnTheSameLine()
    {
        Register("ivan", "пароль1", "01.01.2000");
        Register("petr", "пароль2", "02.02.2002");
        Assert.Equal(new[] { "ivan", "petr" }, File.ReadAllLines(Program.Login.lpath));
        Assert.Equal(2, File.ReadAllLines(Program.Login.passpath).Length);
        // Two lines are stored, but neither contains the typed text, so passwords are not saved as
        // entered.
        Assert.DoesNotContain("пароль", File.ReadAllText(Program.Login.passpath));
        Assert.Equal(new[] { "01.01.2000", "02.02.2002" }, File.ReadAllLines(Program.Login.datepath));
    }

    [Fact]
    public void LogInChecksThePasswordOfThatLoginAndAsksTheNameOnFirstEntry()
    {
        Register("ivan", "p1", "01.01.2000");
        Register("petr", "p2", "02.02.2002");
        int index = 0;
        // petr entered with ivan's password fails and reports index -1; with his own password the
        // index is 1, his line in the login file.
        Run("petr\np1\n", () => Assert.False(new Program.Login().CheckLogin(out index)));
        Assert.Equal(-1, index);
        Run("petr\np2\n", () => Assert.True(new Program.Login().CheckLogin(out index)));
        Assert.Equal(1, index);

        string name = null;
        // On the first entry the name is asked for and the call returns false; afterwards it
        // returns true with the name already stored.
        Run("petr\nПётр\n\n", () => Assert.False(new Program.Login().CheckUserName(out name)));
        Assert.Equal("Пётр", name);
        Run("petr\n\n", () => Assert.True(new Program.Login().CheckUserName(out name)));
        Assert.Equal("Пётр", name);
    }

    [Fact]
    public void PlayCountsTheRightAnswersAndSavesTheScore()
    {
        // A question line is followed by numbered options, and the correct one ends with " +".
        File.WriteAllLines(Program.Login.history, new[] { "Столица России (город)?", "1) Киев", "2) Москва +", "Сколько лап у кошки?", "1) 4 +", "2) 3" });
        var quiz = new Program.Viktorina();
        quiz.LoadQuiz(Program.Login.history);
        // Answer 2 (Москва) is right and answer 2 (3 paws) is wrong, giving 1 of 2, which is saved
        // as the line "Иван,1,…".
        Assert.Contains("1 из 2", Run("2\n2\n\n", () => quiz.Start("Иван")));
        Assert.StartsWith("Иван,1,", File.ReadAllLines(Program.Login.results).Single());
    }

    [Fact]
    public void OwnResultsShowOnlyThatUserBestFirst()
    {
        var quiz = new Program.Viktorina();
        quiz.SaveResult("Иван", 1);
        quiz.SaveResult("Пётр", 5);
        quiz.SaveResult("Иван", 3);
        // Result is non-public, so reflection builds it for Иван and calls MainResult.
        var result = Activator.CreateInstance(typeof(Program).GetNestedType("Result", System.Reflection.BindingFlags.NonPublic), "Иван");
        string shown = Run("\n", () => result.GetType().GetMethod("MainResult").Invoke(result, null));
        Assert.DoesNotContain("Пётр", shown);
        Assert.True(shown.IndexOf("Правильных ответов: 3") < shown.IndexOf("Правильных ответов: 1"));
    }

    [Fact]
    public void TopShowsTwentyBestAndOwnPlace()
    {
        var quiz = new Program.Viktorina();
        // Twenty-five users with scores 0 to 24.
        for (int score = 0; score < 25; score++)
            quiz.SaveResult("user" + score, score);
        var top = new Program.Top();
        var lines = Run("", top.Top20).Split('\n', StringSplitOptions.RemoveEmptyEntries);
        // A heading plus twenty entries: user24 is first and user5 is twentieth (24 − 19); user22
        // ranks third.
        Assert.Equal(21, lines.Length);
        Assert.StartsWith("1) Пользователь: user24,", lines[1]);
        Assert.StartsWith("20) Пользователь: user5,", lines[20]);
        Assert.Equal(3, top.Place("user22"));
        Assert.Equal(-1, top.Place("nobody"));
    }

    [Fact]
    public void ChangePasswordAndDateOfThatUserOnly()
    {
        Register("ivan", "p1", "01.01.2000");
        Register("petr", "p2", "02.02.2002");
        // Users are addressed by their line index: 1 is petr and 0 is ivan.
        Run("new\n\n", () => new Program.Login().ChangePassword(1));
        Run("03.03.2003\n\n", () => new Program.Login().ChangeDate(0));
        int index = -1;
        Run("petr\nnew\n", () => Assert.True(new Program.Login().CheckLogin(out index)));
        Assert.Equal(1, index);
        Run("ivan\np1\n", () => Assert.True(new Program.Login().CheckLogin(out index)));
        Assert.DoesNotContain("new", File.ReadAllLines(Program.Login.passpath));
        Assert.Equal(new[] { "03.03.2003", "02.02.2002" }, File.ReadAllLines(Program.Login.datepath));
    }

    [Fact]
    public void CreatedQuizIsLoadedByPlay()
    {
        // The options end at "exit", and the answer 2 becomes the zero-based correct index 1.
        Run("Столица?\nКиев\nМосква\nexit\nвторой\n2\nexit\n", () => new Program.Viktorina().CreateQuiz(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "История.txt")));
        var quiz = new Program.Viktorina();
        quiz.LoadQuiz(Program.Login.history);
        var question = quiz.Questions.Single();
        Assert.Equal("Столица?", question.Text);
        Assert.Equal(new[] { "Киев", "Москва" }, question.Options);
        Assert.True(question.IsCorrect(1));
    }

    [Fact]
    public void EditChangesOnlyWhatIsTyped()
    {
        File.WriteAllLines(Program.Login.biology, new[] { "Q1", "1) a +", "2) b", "Q2", "1) c", "2) d +" });
        // The typed lines pick question 2, rename it, keep option c, replace d with X and move the
        // correct mark to option 1, while blank lines keep the current values.
        Run("abc\n2\nНовый\n\nX\n1\n1\n\n\n\nz\nexit\n", () => new Program.Viktorina().EditQuiz(Program.Login.biology));
        var quiz = new Program.Viktorina();
        quiz.LoadQuiz(Program.Login.biology);
        Assert.Equal(new[] { "Q1", "Новый" }, quiz.Questions.Select(q => q.Text));
        Assert.Equal(new[] { "c", "X" }, quiz.Questions[1].Options);
        Assert.Equal(0, quiz.Questions[1].CorrectIndex);
        Assert.Equal(0, quiz.Questions[0].CorrectIndex);
    }
}
