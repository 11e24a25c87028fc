/*
 * Runs a console quiz program: a start menu for signing in and registering, then a per-user menu
 * for taking quizzes on three topics, viewing past scores and a top-20 ranking, changing the
 * password or date, and creating or editing quiz files. All state lives in plain text files whose
 * paths are static fields of Login, and ExFile must run first so those paths point at existing
 * files next to the executable. Accounts are spread over three files kept aligned by line index,
 * so the index CheckLogin returns is the key for later password and date changes. Each finished
 * quiz appends a "name,count,time" line to a results file, which Result and Top read back and
 * sort.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Security.Cryptography;

namespace Exemc_
{
    /// <summary>
    /// Holds the menus as static methods, with the data classes nested inside. Every menu loop
    /// draws its items with DrawMenu and reacts to Enter and the Up and Down arrows, read without
    /// echo.
    /// </summary>
    class Program
    {
        /// <summary>
        /// Runs the start menu until the exit item is chosen. ExFile runs before anything reads
        /// Login's paths, because File.ReadAllLines throws when a file is missing.
        /// </summary>
        static void Main(string[] args)
        {
            // Creates any missing data file beside the executable and repoints Login's static
            // paths there. Its null return is not used.
            ExFile();
            string[] menu = { "Войти", "Зарегистрироваться", "Выход" };
            int menuIndex = 0;
            Login login = new Login();
            // -1 means nobody is signed in; CheckLogin overwrites it with the matched line index.
            int userIndex = -1;
            while (true)
            {
                DrawMenu(menu, menuIndex);

                // Passing true hides the pressed key so it does not print over the menu.
                ConsoleKey key = Console.ReadKey(true).Key;
                // Enter acts on the highlighted item. The arrow switch below still runs for the
                // same key but ignores Enter, and the menu is redrawn on the next pass.
                if (key == ConsoleKey.Enter)
                {
                    Console.Clear();
                    switch (menuIndex)
                    {
                        case 0:
                            // On success userIndex is the line number shared by the login,
                            // password and date files, which MainMenu passes on to ChangeMenu.
                            if (login.CheckLogin(out  userIndex))
                            {
                                Console.WriteLine("Успешный вход!");
                                MainMenu(userIndex);
                            }
                            else
                            {
                                Console.WriteLine("Неверный логин или пароль!");
                                // Waits for Enter so the message stays visible before DrawMenu
                                // clears the screen.
                                Console.ReadLine();
                            }
                            break;
                        case 1:
                            login.GetLogin();
                            break;
                        case 2:
                            // Returning from Main ends the program.
                            return;
                    }
                }
                // Here the arrows stop at the first and last item; the submenus wrap around
                // instead.
                switch (key)
                {
                    case ConsoleKey.DownArrow:
                        if (menuIndex < menu.Length - 1) menuIndex++;
                        break;
                    case ConsoleKey.UpArrow:
                        if (menuIndex > 0) menuIndex--;
                        break;
                }

            }
        }
        /// <summary>
        /// Runs the signed-in menu. The display name used for results comes from a second login
        /// prompt mapped through the user file, not from userIndex, so both values are kept for the
        /// rest of the session.
        /// </summary>
        public static void MainMenu(int userIndex)
        {
            Login login = new Login();
            // The bool result is ignored. userName is set both when the login was already known
            // and when a new name was just registered.
            login.CheckUserName(out string userName);
            string[] menu = { "стартовать новую викторину", "посмотреть результаты своих прошлых викторин", "посмотреть Топ-20 по конкретной викторине", "изменить настройки", "выход" };
            int menuIndex = 0;
            while (true)
            {
                DrawMenu(menu, menuIndex);

                ConsoleKey key = Console.ReadKey(true).Key;
                if (key == ConsoleKey.Enter)
                {
                    Console.Clear();
                    switch (menuIndex)
                    {
                        case 0:
                            // ViktorinMenu builds a fresh Viktorina on each call, so questions
                            // loaded in an earlier round do not pile up in its list.
                            ViktorinMenu(userName);
                            break;
                        case 1:
                            // Shows only this display name's past scores, best first.
                            Result result = new Result(userName);
                            result.MainResult();
                            break;
                        case 2:
                            Top top20 = new Top();
                            // Prints the best 20 lines. Place then searches the full sorted list,
                            // so the rank shown can be above 20.
                            top20.Top20();
                            // Returns -1 when no result line carries this name.
                            int userPosition = top20.Place(userName);
                            if (userPosition != -1)
                            {
                                Console.WriteLine($"Ваше место: {userPosition}");
                                Console.ReadLine();
                            }
                            else
                            {
                                Console.WriteLine("Вашего имени нет в списке.");
                                Console.ReadLine();
                            }
                            break;
                        case 3:
                            // Passes on the line index from CheckLogin, the only key the change
                            // methods use.
                            ChangeMenu(userIndex);
                            break;
                        case 4:
                            return;
                    }
                }
                switch (key)
                {
                    case ConsoleKey.DownArrow:
                        if (menuIndex < menu.Length - 1) menuIndex++;
                        break;
                    case ConsoleKey.UpArrow:
                        if (menuIndex > 0) menuIndex--;
                        break;
                }
            }
        }
        /// <summary>
        /// Clears the screen and writes each item. The item at index is highlighted by using the
        /// current text color as background with black text. ResetColor after every line keeps the
        /// highlight to one line, and an index outside the list highlights nothing.
        /// </summary>
        public static void DrawMenu(string[] list, int index) 
        {
            Console.Clear();
            for (int i = 0; i < list.Length; i++)
            {
                if (i == index) 
                {
                    Console.BackgroundColor = Console.ForegroundColor;
                    Console.ForegroundColor = ConsoleColor.Black;
                }
                Console.WriteLine(list[i]);
                Console.ResetColor();
            }
        }
        /// <summary>
        /// Runs the topic chooser. Every Enter choice ends the method after its action, so the user
        /// lands back in MainMenu after a quiz or after the admin menu.
        /// </summary>
        public static void ViktorinMenu(string userName)
        {
            Console.WriteLine("Выбирете тему: ");
            Viktorina viktorina = new Viktorina();
            string[] viktorinamenu = { "История", "География", "Биология", "Создание и редактирование викторин", "Назад" };
            int viktorinamenuIndex = 0;

            DrawMenu(viktorinamenu, viktorinamenuIndex);
            while (true)
            {
                var key = Console.ReadKey(true).Key;
                switch (key)
                {
                    case ConsoleKey.Enter:
                        Console.Clear();
                        switch (viktorinamenuIndex)
                        {
                            case 0:
                                // Topic file paths come from Login's static fields, as set by
                                // ExFile.
                                viktorina.LoadQuiz(Login.history);
                                // LoadQuiz must come before Start. With an empty topic file no
                                // questions load, and Start records a score of 0 out of 0.
                                viktorina.Start(userName);
                                break;
                            case 1:
                                viktorina.LoadQuiz(Login.geography);
                                viktorina.Start(userName);
                                break;
                            case 2:
                                viktorina.LoadQuiz(Login.biology);
                                viktorina.Start(userName);
                                break;
                            case 3:
                                ViktorinAdminMenu();
                                break;
                            case 4:
                                return;
                        }
                        // Reached after every Enter choice, so this menu is not shown again after
                        // an action.
                        return;

                    // Down on the last item wraps to the first, and Up on the first wraps to the
                    // last. With five items, index 4 plus Down gives 0.
                    case ConsoleKey.DownArrow:
                        if (viktorinamenuIndex < viktorinamenu.Length - 1) viktorinamenuIndex++;
                        else viktorinamenuIndex = 0;
                        DrawMenu(viktorinamenu, viktorinamenuIndex);
                        break;
                    case ConsoleKey.UpArrow:
                        if (viktorinamenuIndex > 0) viktorinamenuIndex--;
                        else viktorinamenuIndex = viktorinamenu.Length - 1;
                        DrawMenu(viktorinamenu, viktorinamenuIndex);
                        break;
                }
            }
        }
        /// <summary>
        /// Offers a password or date change for the signed-in account. userIndex must be the line
        /// index CheckLogin returned, since both changes rewrite that line in place.
        /// </summary>
        public static void ChangeMenu(int userIndex)
        {
            Login login = new Login();
            string[] changeMenu = { "Сменить пароль", "Сменить дату", "Назад" };
            int changeMenuIndex = 0;
            DrawMenu(changeMenu, changeMenuIndex);
            while (true)
            {
                var key = Console.ReadKey(true).Key;
                switch (key)
                {
                    case ConsoleKey.Enter:
                        Console.Clear();
                        switch (changeMenuIndex)
                        {
                            case 0:
                                login.ChangePassword(userIndex);
                                break;
                            case 1:
                                login.ChangeDate(userIndex);
                                break;
                            case 2:
                                return;
                        }
                        // As in ViktorinMenu, one action runs and control goes back to MainMenu.
                        return;
                    case ConsoleKey.DownArrow:
                        if (changeMenuIndex < changeMenu.Length - 1) changeMenuIndex++;
                        else changeMenuIndex = 0;
                        DrawMenu(changeMenu, changeMenuIndex);
                        break;
                    case ConsoleKey.UpArrow:
                        if (changeMenuIndex > 0) changeMenuIndex--;
                        else changeMenuIndex = changeMenu.Length - 1;
                        DrawMenu(changeMenu, changeMenuIndex);
                        break;
                }
            }
        }
        /// <summary>
        /// Holds account storage and the shared table of file paths. Each registered user occupies
        /// the same line number in the login, password and date files. The user file separately
        /// maps a login to a display name as "login,name".
        /// </summary>
        public class Login
        {
            /// <summary>
            /// ExFile replaces these defaults at start-up. Viktorina, Result and Top copy results
            /// into their own fields when constructed, so the replacement must happen before any of
            /// them is created.
            /// </summary>
            public static string lpath = @"C:\Users\USR\Desktop\login.txt";
            public static string passpath = @"C:\Users\USR\Desktop\password.txt";
            public static string datepath = @"C:\Users\USR\Desktop\date.txt";
            public static string userpath = @"C:\Users\USR\Desktop\user.txt";
            public static string history = @"C:\Viktorina\История.txt";
            public static string geography = @"C:\Viktorina\География.txt";
            public static string biology = @"C:\Viktorina\Биология.txt";
            public static string results = @"C:\Users\USR\Desktop\results.txt";
            private string Log { get; set; }
            private string Password { get; set; }
            private string Date { get; set; }

            /// <summary>
            /// Registers a user. The login is checked for an exact match against every existing
            /// line, and a repeat ends the method without writing. The three values are appended
            /// one per file in the same call, so line i of each file belongs to the same user; a
            /// write to only one of them would shift every later index.
            /// </summary>
            public void GetLogin()
            {
                Console.WriteLine("Введите логин: ");
                string Log = Console.ReadLine();
                if (File.ReadAllLines(lpath).Contains(Log))
                {
                    Console.WriteLine("Такой логин уже существует!");
                    Console.ReadLine();
                    return;
                }
                Console.WriteLine("Введите пароль: ");
                string Password = Console.ReadLine();
                Console.WriteLine("Введите дату рождения: ");
                string Date = Console.ReadLine();
                // Append mode (true) adds a line at the end instead of replacing the file.
                using (StreamWriter writer = new StreamWriter(lpath, true))
                {
                    writer.WriteLine(Log);
                }
                using (StreamWriter writer = new StreamWriter(passpath, true))
                {
                    // Only the salted hash is written, never the typed password.
                    writer.WriteLine(HashPassword(Password));
                }
                using (StreamWriter writer = new StreamWriter(datepath, true))
                {
                    writer.WriteLine(Date);
                }
                Console.WriteLine("Регистрация завершена!");
                Console.ReadLine();
            }
            /// <summary>
            /// Walks the login file line by line and takes the first line whose login matches and
            /// whose stored hash verifies, reading the password file at the same index. Returns
            /// false with -1 when nothing matches, including when the login file is empty.
            /// </summary>
            public bool CheckLogin(out int userIndex)
            {
                Console.WriteLine("Введите логин: ");
                string inputLog = Console.ReadLine();
                Console.WriteLine("Введите пароль: ");
                string inputPassword = Console.ReadLine();
                string[] logins = File.ReadAllLines(lpath);
                string[] passwords = File.ReadAllLines(passpath);

                for (int i = 0; i < logins.Length; i++)
                {
                    // The login text is compared exactly, letter case included.
                    if (logins[i] == inputLog && CheckPassword(inputPassword, passwords[i]))
                    {
                        userIndex = i;
                        return true;
                    }
                }
                userIndex = -1;
                return false;
            }
            /// <summary>
            /// Reads the user file into a dictionary keyed by login. Lines that do not split into
            /// exactly two comma parts are skipped, and a later line for the same login overrides
            /// an earlier one. A known login returns its name and true. An unknown one asks for a
            /// name, appends "login,name" and returns false. For example, the line "u1,Player" with
            /// input "u1" gives userName "Player".
            /// </summary>
            public bool CheckUserName(out string userName)
            {
                Console.WriteLine("Введите повторно логин: ");
                string userLogin = Console.ReadLine();

                Dictionary<string, string> userDictionary = new Dictionary<string, string>();

                // A missing user file leaves the dictionary empty, and the StreamWriter append
                // below creates the file with the first name entered.
                if (File.Exists(userpath))
                {
                    string[] lines = File.ReadAllLines(userpath);
                    foreach (var line in lines)
                    {
                        string[] parts = line.Split(',');
                        if (parts.Length == 2)
                        {
                            userDictionary[parts[0]] = parts[1];
                        }
                    }
                }

                if (userDictionary.ContainsKey(userLogin))
                {
                    userName = userDictionary[userLogin];
                    Console.WriteLine("Добро пожаловать, " + userName + "!");
                    Console.ReadLine();
                    return true;
                }
                else
                {
                    Console.WriteLine("Введите ваше имя: ");
                    string newuserName = Console.ReadLine();
                    // The dictionary is local, so this entry matters only for this call; the line
                    // written to the file is what lasts.
                    userDictionary[userLogin] = newuserName;
                    using (StreamWriter writer = new StreamWriter(userpath, true))
                    {
                        writer.WriteLine(userLogin + "," + newuserName);
                    }
                    userName = newuserName;
                    Console.ReadLine();
                    return false;
                }
            }

            /// <summary>
            /// Reads the whole password file, swaps the hash at userIndex for a new salted hash and
            /// writes every line back, so other users' lines stay where they were.
            /// </summary>
            public void ChangePassword(int userIndex)
            {
                Console.WriteLine("Введите новый пароль: ");
                string newPassword = Console.ReadLine();

                string[] passwords = File.ReadAllLines(passpath);

                // userIndex must be below the file's line count, or the array access throws.
                passwords[userIndex] = HashPassword(newPassword);

                File.WriteAllLines(passpath, passwords);
                Console.WriteLine("Пароль успешно изменен!");
                Console.ReadLine();
            }

            /// <summary>
            /// Does the same whole-file rewrite as ChangePassword, but stores the date as typed,
            /// without checks.
            /// </summary>
            public void ChangeDate(int userIndex)
            {
                Console.WriteLine("Введите новую дату: ");
                string newDate = Console.ReadLine();

                string[] dates = File.ReadAllLines(datepath);

                dates[userIndex] = newDate;

                File.WriteAllLines(datepath, dates);
                Console.WriteLine("Дата успешно изменена!");
                Console.ReadLine();
            }

            // A password is kept as "salt:hash" in Base64 (PBKDF2 with SHA-256), never as typed.
            private static string HashPassword(string password, string salt = null)
            {
                // Without a salt, a fresh random 16-byte salt is made, so hashing the same
                // password twice gives different strings. When CheckPassword passes a salt, its
                // Base64 text is decoded and reused. PBKDF2 runs 600000 rounds and yields a
                // 32-byte key.
                byte[] saltBytes = salt == null ? RandomNumberGenerator.GetBytes(16) : Convert.FromBase64String(salt);
                byte[] hash = Rfc2898DeriveBytes.Pbkdf2(password, saltBytes, 600000, HashAlgorithmName.SHA256, 32);
                return Convert.ToBase64String(saltBytes) + ":" + Convert.ToBase64String(hash);
            }

            /// <summary>
            /// Verifies by hashing the typed password again with the salt before ':' and comparing
            /// the full "salt:hash" strings. A stored line with no ':' is rejected before any salt
            /// is decoded.
            /// </summary>
            private static bool CheckPassword(string password, string stored)
            {
                return stored.Contains(':') && stored == HashPassword(password, stored.Split(':')[0]);
            }
        }
        /// <summary>
        /// Holds one multiple-choice question. CorrectIndex is zero-based into Options, while
        /// Display and user input count from 1. LoadQuiz leaves it at -1 when no option was marked,
        /// and then no answer counts as correct.
        /// </summary>
        public class Question
        {
            public string Text { get; set; }
            public List<string> Options { get; }
            public int CorrectIndex { get; set; }

            public Question(string text, List<string> options, int correctIndex)
            {
                Text = text;
                // The list is stored by reference, so EditQuiz's changes to Options[i] land in
                // this question.
                Options = options;
                CorrectIndex = correctIndex;
            }

            public void Display()
            {
                Console.WriteLine(Text);
                for (int i = 0; i < Options.Count; i++)
                {
                    // Options are numbered from 1 on screen, matching the numbers typed in Start.
                    Console.WriteLine($"{i + 1}) {Options[i]}");
                }

            }

            public bool IsCorrect(int answerIndex)
            {
                return answerIndex == CorrectIndex;
            }
        }
        /// <summary>
        /// Holds a question list and moves it between the console and a topic file. A topic file
        /// stores each question as a text line followed by its options as "N) text", with the
        /// correct one ending in " +"; SaveQuiz writes that form and LoadQuiz reads it. Start asks
        /// every question and appends the score to the results file.
        /// </summary>
        public class Viktorina
        {
            public List<Question> Questions { get; private set; }
            /// <summary>
            /// Copied from Login.results when the object is built, so it points beside the
            /// executable only if ExFile ran first.
            /// </summary>
            private string resultPath = Login.results;
            public Viktorina()
            {
                Questions = new List<Question>();
            }
            /// <summary>
            /// Builds a new question set from console input and then overwrites the file, so
            /// questions already in the topic file are replaced, not added to. Typing exit as the
            /// question text ends input. Typing exit while entering options stops that question's
            /// options early and keeps those already typed.
            /// </summary>
            public void CreateQuiz(string filepath)
            {
                Questions = new List<Question>();
                while (true)
                {
                    Console.WriteLine("Введите текст вопроса (или 'exit' для завершения):");
                    string questionText = Console.ReadLine();
                    if (questionText.ToLower() == "exit")
                    {
                        break;
                    }

                    List<string> options = new List<string>();
                    int correctIndex = -1;

                    // Allows at most four options per question; exit in any letter case ends the
                    // list early.
                    for (int i = 0; i < 4; i++)
                    {
                        Console.WriteLine($"Введите вариант ответа {i + 1} (или 'exit' для завершения):");
                        string option = Console.ReadLine();
                        if (option.ToLower() == "exit")
                        {
                            break;
                        }
                        options.Add(option);
                    }

                    string answer;
                    do
                    {
                        Console.WriteLine("Введите номер правильного ответа (1-4):");
                        answer = Console.ReadLine();
                    } while (answer != null && !int.TryParse(answer, out correctIndex));
                    // Turns the typed 1-based number into the zero-based index; typing 2 stores 1.
                    correctIndex--;

                    // A question with no options is not added, for example when exit is typed at
                    // the first option.
                    if (questionText != null && options.Count > 0)
                    {
                        Questions.Add(new Question(questionText, options, correctIndex));
                    }
                }
                // The file is written once after the loop, so nothing reaches it until exit is
                // typed as a question text.
                SaveQuiz(filepath);
            }
            /// <summary>
            /// Rewrites the file from scratch. For example, question "Capital?" with options A and
            /// B and CorrectIndex 1 becomes the lines "Capital?", "1) A" and "2) B +". A question
            /// whose CorrectIndex matches no option is written with no mark.
            /// </summary>
            public void SaveQuiz(string filepath)
            {
                using (var writer = new StreamWriter(filepath))
                {
                    foreach (var question in Questions)
                    {
                        writer.WriteLine(question.Text);
                        for (int i = 0; i < question.Options.Count; i++)
                        {
                            string option = question.Options[i];
                            if (i == question.CorrectIndex)
                                writer.WriteLine($"{i + 1}) {option} +");
                            else
                                writer.WriteLine($"{i + 1}) {option}");
                        }
                    }
                }
                Console.WriteLine("Викторина успешно сохранена!");
            }
            /// <summary>
            /// Loads the file, then lets questions be picked by 1-based number and changed field by
            /// field. An empty entry keeps the old text, option or answer number, and the option
            /// count stays as loaded. The loop ends on exit, after which the whole list is saved
            /// back over the file.
            /// </summary>
            public void EditQuiz(string filepath)
            {
                // Relies on Questions being empty before this load, as it is on a new Viktorina,
                // because LoadQuiz adds to the list.
                LoadQuiz(filepath);

                while (true)
                {
                    Console.WriteLine("Введите номер вопроса для редактирования (или 'exit' для завершения):");
                    string questionNumber = Console.ReadLine();
                    if (questionNumber.ToLower() == "exit")
                    {
                        break;
                    }

                    // Non-numbers become -1 and fail the range check, as do 0 and numbers above
                    // the question count.
                    int questionIndex = int.TryParse(questionNumber, out int number) ? number - 1 : -1;
                    if (questionIndex < 0 || questionIndex >= Questions.Count)
                    {
                        Console.WriteLine("Некорректный номер вопроса.");
                        continue;
                    }

                    Question questionToEdit = Questions[questionIndex];
                    Console.WriteLine("Текущий текст вопроса: " + questionToEdit.Text);
                    Console.WriteLine("Введите новый текст вопроса (или оставьте пустым для сохранения текущего):");
                    string newQuestionText = Console.ReadLine();
                    if (!string.IsNullOrEmpty(newQuestionText))
                        questionToEdit.Text = newQuestionText;

                    for (int i = 0; i < questionToEdit.Options.Count; i++)
                    {
                        Console.WriteLine($"Текущий вариант {i + 1}: {questionToEdit.Options[i]}");
                        Console.WriteLine("Введите новый вариант (или оставьте пустым для сохранения текущего):");
                        string newOption = Console.ReadLine();
                        if (!string.IsNullOrEmpty(newOption))
                            questionToEdit.Options[i] = newOption;
                    }

                    Console.WriteLine($"Текущий номер правильного ответа: {questionToEdit.CorrectIndex + 1}");
                    Console.WriteLine("Введите новый номер правильного ответа (или оставьте пустым для сохранения текущего):");
                    string newCorrectIndex = Console.ReadLine();
                    // Anything that is not an integer, including empty input, keeps the current
                    // answer; a number is stored minus one.
                    if (int.TryParse(newCorrectIndex, out int newIndex))
                        questionToEdit.CorrectIndex = newIndex - 1;
                }

                SaveQuiz(filepath);
            }
            /// <summary>
            /// Adds the file's questions to Questions without clearing it, so each instance should
            /// be loaded only once. A non-option line starts a new question and first closes the
            /// previous one, which is kept only if it gathered options. Option-like lines before
            /// any question line are collected and then dropped when the first question line
            /// arrives, since there is no question text for them yet.
            /// </summary>
            public void LoadQuiz(string filepath)
            {
                var lines = File.ReadAllLines(filepath);
                string lastQuestion = null; 
                List<string> lastOptions = new List<string>();
                int lastCorrectIndex = -1;

                foreach (var line in lines)
                {
                    // An option is written by SaveQuiz as "N) text", with " +" after the correct one.
                    if (line.Length > 1 && char.IsDigit(line[0]) && line[1] == ')')
                    {
                        // The mark sets the correct index to this option's position. For example,
                        // "2) Paris +" as the second option gives index 1 and text "Paris": the
                        // '+' is trimmed, the "2)" is cut off and the spaces are removed.
                        if (line.EndsWith("+"))
                        {
                            lastCorrectIndex = lastOptions.Count;
                            lastOptions.Add(line.TrimEnd('+').Substring(2).Trim());
                        }
                        else
                        {
                            lastOptions.Add(line.Substring(2).Trim());
                        }
                    }
                    else
                    {
                        // A blank line also lands here and starts a question with empty text,
                        // which is kept only if options follow it.
                        if (lastQuestion != null && lastOptions.Count > 0)
                        {
                            Questions.Add(new Question(lastQuestion, lastOptions, lastCorrectIndex));
                        }
                        lastQuestion = line;
                        lastOptions = new List<string>();
                        lastCorrectIndex = -1;
                    }
                }

                // The last question has no following text line to close it, so it is added here.
                if (lastQuestion != null && lastOptions.Count > 0)
                {
                    Questions.Add(new Question(lastQuestion, lastOptions, lastCorrectIndex));
                }

                Console.WriteLine($"Загружено вопросов: {Questions.Count}");

            }
            /// <summary>
            /// Asks each loaded question once, in order. An integer within the option count is
            /// echoed along with the right answer and scored. Any other integer is passed over
            /// without a message, and non-numeric input gets a format hint; both count as wrong,
            /// and the question is not asked again. The final count is printed and appended to the
            /// results file.
            /// </summary>
            public void Start(string userName)
            {
                int correctAnswers = 0;
                foreach (var question in Questions)
                {
                    question.Display();
                    Console.WriteLine("Введите номер правильного ответа: ");

                    string input = Console.ReadLine();
                    if (int.TryParse(input, out int answer))
                    {
                        if (answer >= 1 && answer <= question.Options.Count)
                        {
                            Console.WriteLine($"Ответ пользователя: {answer}, Правильный ответ: {question.CorrectIndex + 1}");
                            // IsCorrect takes the zero-based index, hence answer - 1.
                            if (question.IsCorrect(answer - 1))
                            {
                                correctAnswers++;
                            }
                        }
                    }
                    else
                    {
                        Console.WriteLine("Некорректный формат ответа. Пожалуйста, введите номер ответа, например:" +
                            " 1, 2, 3 и т.д.");
                    }
                }
                Console.WriteLine("Вы ответили правильно на " + correctAnswers + " из " + Questions.Count + " вопросов.");
                SaveResult(userName, correctAnswers);
                Console.ReadLine();
            }

            /// <summary>
            /// Appends "name,count,time", with the time in the current culture's default format.
            /// Result and Top split the line on commas and parse the third field back with
            /// DateTime.TryParse. The line holds no topic, so those readers rank all topics
            /// together.
            /// </summary>
            public void SaveResult(string userName, int correctAnswers)
            {
                using (var writer = new StreamWriter(resultPath, true))
                {
                    writer.WriteLine($"{userName},{correctAnswers},{DateTime.Now}");
                }
            }
        }
        /// <summary>
        /// Shows the past scores of one display name, read from the results file.
        /// </summary>
        private class Result
        {
            private string currentUserName;
            private readonly string resultPath = Login.results;
            public Result(string userName)
            {
                currentUserName = userName;
            }
            public void MainResult()
            {
                Console.WriteLine("Ваши прошлые результаты:");
                var lines = File.ReadAllLines(resultPath);
                // Splits each line on commas; it needs at least three parts, an integer second
                // part and a date third part. A line that fails is reported and skipped, and parts
                // beyond the third are ignored.
                var allResults = lines.Select(res =>
                {
                    var data = res.Split(',');
                    if (data.Length < 3)
                    {
                        Console.WriteLine("Некорректная строка в файле результатов: " + res);
                        return null;
                    }

                    string userName = data[0];
                    if (!int.TryParse(data[1], out int correctAnswers))
                    {
                        Console.WriteLine("Некорректное количество правильных ответов в строке: " + res);
                        return null;
                    }
                    if (!DateTime.TryParse(data[2], out DateTime dateTime))
                    {
                        Console.WriteLine("Некорректная дата в строке: " + res);
                        return null;
                    }

                    return new { userName, correctAnswers, dateTime };
                }).Where(result => result != null).ToList();

                // Keeps only lines with the exact display name and sorts them by highest score
                // first, then newest first for equal scores. For example, scores 3, 5 and 5 come
                // out as 5 (newer), 5 (older), 3.
                var sortUsersResults = allResults.Where(res => res.userName == currentUserName)
                                                 .OrderByDescending(res => res.correctAnswers)
                                                 .ThenByDescending(res => res.dateTime).ToList();

                if (!sortUsersResults.Any())
                {
                    Console.WriteLine("Нет результатов для данного пользователя.");
                }
                else
                {
                    foreach (var result in sortUsersResults)
                    {
                        Console.WriteLine($"Пользователь: {result.userName}, Правильных ответов: {result.correctAnswers}, Дата: {result.dateTime}");
                    }
                }
                Console.ReadLine();
            }
        }
        /// <summary>
        /// Ranks all result lines together. Top20 prints the first 20, and Place gives a name's
        /// 1-based rank in the full ranking. Both parse the file the same way Result does and sort
        /// by score descending, then time descending.
        /// </summary>
        public class Top
        {
            private readonly string resultPath = Login.results;
            public void Top20()
            {
                var lines = File.ReadAllLines(resultPath);
                var allResults = lines.Select(res =>
                {
                    var data = res.Split(',');
                    if (data.Length < 3)
                    {
                        Console.WriteLine("Некорректная строка в файле результатов: " + res);
                        return null;
                    }

                    string username = data[0];
                    if (!int.TryParse(data[1], out int correctAnswers))
                    {
                        Console.WriteLine("Некорректное количество правильных ответов в строке: " + res);
                        return null;
                    }
                    if (!DateTime.TryParse(data[2], out DateTime dateTime))
                    {
                        Console.WriteLine("Некорректная дата в строке: " + res);
                        return null;
                    }

                    return new { username, correctAnswers, dateTime };
                }).Where(result => result != null).ToList();

                // Take(20) returns fewer lines when fewer exist, and one user can appear several
                // times.
                var topPlayers = allResults.OrderByDescending(res => res.correctAnswers)
                                           .ThenByDescending(res => res.dateTime)
                                           .Take(20)
                                           .ToList();

                Console.WriteLine("Топ-20 игроков:");
                int place = 1;
                foreach (var result in topPlayers)
                {
                    Console.WriteLine($"{place}) Пользователь: {result.username}, Правильных ответов: {result.correctAnswers}, Дата: {result.dateTime}");
                    place++;
                }
            }

            /// <summary>
            /// Returns the rank of the user's best line, since the first match in sorted order is
            /// taken, or -1 if the name never appears. For example, A 5, B 7, A 3 sorts to B, A, A,
            /// so Place("A") is 2.
            /// </summary>
            public int Place(string userName)
            {
                var lines = File.ReadAllLines(resultPath);
                var allResults = lines.Select(res =>
                {
                    var data = res.Split(',');
                    if (data.Length < 3)
                    {
                        Console.WriteLine("Некорректная строка в файле результатов: " + res);
                        return null;
                    }

                    string username = data[0];
                    if (!int.TryParse(data[1], out int correctAnswers))
                    {
                        Console.WriteLine("Некорректное количество правильных ответов в строке: " + res);
                        return null;
                    }
                    if (!DateTime.TryParse(data[2], out DateTime dateTime))
                    {
                        Console.WriteLine("Некорректная дата в строке: " + res);
                        return null;
                    }

                    return new { username, correctAnswers, dateTime };
                }).Where(result => result != null).ToList();

                var sortedResults = allResults.OrderByDescending(res => res.correctAnswers)
                                              .ThenByDescending(res => res.dateTime)
                                              .ToList();

                int position = 1;
                foreach (var result in sortedResults)
                {
                    if (result.username == userName)
                    {
                        return position;
                    }
                    position++;
                }

                return -1;
            }
        }
        /// <summary>
        /// Resolves each of the eight data files in the executable's directory, creates empty ones
        /// where missing and repoints the matching Login field. Existing files are left as they
        /// are, and the return value is always null.
        /// </summary>
        public static string ExFile() 
        {
            string lpath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "login.txt");
            string history = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "История.txt");
            string biology = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Биология.txt");
            string geography = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "География.txt");
            string passpath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "password.txt");
            string datepath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "date.txt");
            string resultPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "results.txt");
            string userpath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "user.txt");
            if (!File.Exists(lpath))
            {
                // File.Create returns an open stream; disposing it at once releases the file so
                // later reads and writes can open it.
                using (File.Create(lpath)) { }
            }
            Login.lpath = lpath;
            if (!File.Exists(history))
            {
                using (File.Create(history)) { }
            }
            Login.history = history;
            if (!File.Exists(biology))
            {
                using (File.Create(biology)) { }
            }
            Login.biology = biology;
            if (!File.Exists(geography))
            {
                using (File.Create(geography)) { }
            }
            Login.geography = geography;
            if (!File.Exists(passpath))
            {
                using (File.Create(passpath)) { }
            }
            Login.passpath = passpath;
            if (!File.Exists(datepath))
            {
                using (File.Create(datepath)) { }
            }
            Login.datepath = datepath;
            if (!File.Exists(userpath))
            {
                using (File.Create(userpath)) { }
            }
            Login.userpath = userpath;
            if (!File.Exists(resultPath))
            {
                using (File.Create(resultPath)) { }
            }
            Login.results = resultPath;
            return null;
        }
        
        /// <summary>
        /// Chooses create or edit, then a topic, and builds the path from the base directory and
        /// the topic name. These match the names ExFile uses, so the quizzes written here are the
        /// files the quiz menu loads. After one action it returns to ViktorinMenu, which then
        /// returns as well.
        /// </summary>
        public static void ViktorinAdminMenu()
        {
            Viktorina viktorina = new Viktorina();
            string[] viktorinAdminMenu = { "Создать викторину", "Редактировать викторину", "Назад" };
            int viktorinAdminMenuIndex = 0;

            DrawMenu(viktorinAdminMenu,viktorinAdminMenuIndex);
            while (true)
            {
                var key = Console.ReadKey(true).Key;
                switch (key)
                {
                    case ConsoleKey.Enter:
                        Console.Clear();
                        switch (viktorinAdminMenuIndex)
                        {
                            case 0:
                                Console.WriteLine("Выберите тему для создания викторины: ");
                                string[] viktorinaslist = { "История", "География", "Биология"};
                                int viktorinaslistindex = 0;
                                DrawMenu(viktorinaslist, viktorinaslistindex);
                                // This loop is left only by return, which is why case 0 needs no
                                // break and cannot run on into case 1.
                                while (true)
                                {
                                    var create = Console.ReadKey(true).Key;
                                    switch (create)
                                    {
                                        case ConsoleKey.Enter:
                                            Console.Clear();
                                            // CreateQuiz replaces the chosen topic file with the
                                            // newly entered questions.
                                            viktorina.CreateQuiz(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, viktorinaslist[viktorinaslistindex] + ".txt"));
                                            return;
                                        case ConsoleKey.DownArrow:
                                            if (viktorinaslistindex < viktorinaslist.Length - 1) viktorinaslistindex++;
                                            else viktorinaslistindex = 0;
                                            DrawMenu(viktorinaslist, viktorinaslistindex);
                                            break;
                                        case ConsoleKey.UpArrow:
                                            if (viktorinaslistindex > 0) viktorinaslistindex--;
                                            else viktorinaslistindex = viktorinaslist.Length - 1;
                                            DrawMenu(viktorinaslist, viktorinaslistindex);
                                            break;
                                    }
                                }
                            case 1:
                                Console.WriteLine("Выберите тему для редактирования викторины: ");
                                string[] EdViktorinaslist = { "История", "География", "Биология"};
                                int EdViktorinaslistindex = 0;
                                DrawMenu(EdViktorinaslist, EdViktorinaslistindex);
                                while (true)
                                {
                                    var edit = Console.ReadKey(true).Key;
                                    switch (edit)
                                    {
                                        case ConsoleKey.Enter:
                                            Console.Clear();
                                            // One Viktorina serves the whole menu, but only one
                                            // create or edit runs before the return, so LoadQuiz
                                            // here starts from an empty list.
                                            viktorina.EditQuiz(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, EdViktorinaslist[EdViktorinaslistindex] + ".txt"));
                                            return;
                                        case ConsoleKey.DownArrow:
                                            if (EdViktorinaslistindex < EdViktorinaslist.Length - 1) EdViktorinaslistindex++;
                                            else EdViktorinaslistindex = 0;
                                            DrawMenu(EdViktorinaslist, EdViktorinaslistindex);
                                            break;
                                        case ConsoleKey.UpArrow:
                                            if (EdViktorinaslistindex > 0) EdViktorinaslistindex--;
                                            else EdViktorinaslistindex = EdViktorinaslist.Length - 1;
                                            DrawMenu(EdViktorinaslist, EdViktorinaslistindex);
                                            break;
                                    }
                                }
                            case 2:
                                return;
                        }
                        break;
                    // Up and Down wrap around here, as in the other submenus.
                    case ConsoleKey.DownArrow:
                        if (viktorinAdminMenuIndex < viktorinAdminMenu.Length - 1) viktorinAdminMenuIndex++;
                        else viktorinAdminMenuIndex = 0;
                        DrawMenu(viktorinAdminMenu, viktorinAdminMenuIndex);
                        break;
                    case ConsoleKey.UpArrow:
                        if (viktorinAdminMenuIndex > 0) viktorinAdminMenuIndex--;
                        else viktorinAdminMenuIndex = viktorinAdminMenu.Length - 1;
                        DrawMenu(viktorinAdminMenu, viktorinAdminMenuIndex);
                        break;
                }
            }
        }
    }
}
