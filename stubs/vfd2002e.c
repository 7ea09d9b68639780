/* Stand-in for the VFD2002E customer display on its serial line, which this machine lacks.
   It makes a pseudo-terminal, links it at PORT (a path that Mono lists, such as /dev/ttyUSB0),
   appends every byte that reaches the display, unchanged, to OUT, and runs COMMAND until it ends;
   then it removes the link and exits as COMMAND did.
   Usage: vfd2002e PORT OUT COMMAND [ARG...] */
#define _GNU_SOURCE
#include <fcntl.h>
#include <poll.h>
#include <signal.h>
#include <stdio.h>
#include <stdlib.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <termios.h>
#include <unistd.h>

int main(int argc, char **argv)
{
    if (argc < 4) {
        fprintf(stderr, "usage: %s PORT OUT COMMAND [ARG...]\n", argv[0]);
        return 2;
    }
    int master = posix_openpt(O_RDWR | O_NOCTTY);
    if (master < 0 || grantpt(master) || unlockpt(master)) {
        perror("pty");
        return 1;
    }
    /* Our own open of the display's end keeps the line up while the program opens and closes it
       for each message; raw, so that no byte is changed on its way. */
    int display = open(ptsname(master), O_RDWR | O_NOCTTY);
    struct termios raw;
    tcgetattr(display, &raw);
    cfmakeraw(&raw);
    tcsetattr(display, TCSANOW, &raw);
    int out = open(argv[2], O_WRONLY | O_CREAT | O_APPEND, 0644);
    struct stat st;
    if (lstat(argv[1], &st) == 0 && S_ISLNK(st.st_mode))
        unlink(argv[1]); /* left by an earlier run that was killed */
    if (out < 0 || symlink(ptsname(master), argv[1])) {
        perror(argv[1]);
        return 1;
    }
    signal(SIGINT, SIG_IGN); /* Ctrl-C ends COMMAND, and this removes the link after it */
    pid_t pid = fork();
    if (pid == 0) {
        signal(SIGINT, SIG_DFL);
        close(master);
        close(display);
        close(out);
        execvp(argv[3], argv + 3);
        perror(argv[3]);
        _exit(127);
    }
    int status = 0, done = 0;
    char buf[4096];
    ssize_t n;
    while (!done) {
        done = waitpid(pid, &status, WNOHANG) == pid;
        struct pollfd p = { master, POLLIN, 0 };
        while (poll(&p, 1, done ? 0 : 100) > 0 && (n = read(master, buf, sizeof buf)) > 0)
            if (write(out, buf, n) != n)
                perror(argv[2]);
    }
    unlink(argv[1]);
    return WIFEXITED(status) ? WEXITSTATUS(status) : 128 + WTERMSIG(status);
}
